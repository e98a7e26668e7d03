' Represents a monitoring station identified by an integer Id. It carries text fields, nullable
' latitude and longitude, an elevation held as text, an airshed name, a link to an Airshed object,
' and collections of its measurements and monitored parameters. CreateStation sets Id and eight
' text fields, while Latitude, Longitude and Airshed stay Nothing and both collections start
' empty. AirshedName and Airshed are stored independently, as are MonitoredParameters here and
' Parameter.MonitoredByStation elsewhere, so keeping them consistent is up to the caller.
Imports System.Collections.ObjectModel
Imports System

Namespace AirQualityV2
''' <summary>
''' The key attribute makes Id the value the data service client uses to identify and address each
''' station.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")> _
Public Class Station
    ''' <summary>
    ''' Eight of the nine arguments are String, so a positional call can swap, for example,
    ''' elevation and address without a compile error. Elevation is passed as text, not as a number.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Shared Function CreateStation(ID As Integer, name As String, abbreviation As String, description As String, type As String, uRL As String, elevation As String, address As String, airshedName As String) As Station
        Return New Station() With {.Id = ID, .Name = name, .Abbreviation = abbreviation, .Description = description, .Type = type, .URL = uRL, .Elevation = elevation, .Address = address, .AirshedName = airshedName}
    End Function
    ''' <summary>
    ''' An Integer, so it is 0 until set. New stations left unset would share that key value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Id As Integer
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            Me._Name = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Name As String

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Abbreviation() As String
        Get
            Return Me._Abbreviation
        End Get
        Set(value As String)
            Me._Abbreviation = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Abbreviation As String
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(value As String)
            Me._Description = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Description As String
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Type() As String
        Get
            Return Me._Type
        End Get
        Set(value As String)
            Me._Type = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Type As String
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property URL() As String
        Get
            Return Me._URL
        End Get
        Set(value As String)
            Me._URL = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _URL As String
    ''' <summary>
    ''' Nothing means no coordinate was supplied. A latitude of 0 is a real position on the equator,
    ''' so the two cases differ.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Latitude() As System.Nullable(Of Decimal)
        Get
            Return Me._Latitude
        End Get
        Set(value As System.Nullable(Of Decimal))
            Me._Latitude = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Latitude As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Nothing likewise differs from 0, which is a valid longitude on the prime meridian.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Longitude() As System.Nullable(Of Decimal)
        Get
            Return Me._Longitude
        End Get
        Set(value As System.Nullable(Of Decimal))
            Me._Longitude = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Longitude As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Kept as a String, so units and formatting arrive as text and no number is parsed here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Elevation() As String
        Get
            Return Me._Elevation
        End Get
        Set(value As String)
            Me._Elevation = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Elevation As String
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Address() As String
        Get
            Return Me._Address
        End Get
        Set(value As String)
            Me._Address = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Address As String
    ''' <summary>
    ''' A plain text name with no link to the Airshed property, so setting either one leaves the
    ''' other as it was. Airshed is keyed by Name, so this text matches the key of the airshed it
    ''' refers to.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property AirshedName() As String
        Get
            Return Me._AirshedName
        End Get
        Set(value As String)
            Me._AirshedName = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _AirshedName As String
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property StationMeasurements() As System.Collections.ObjectModel.Collection(Of StationMeasurement)
        Get
            Return Me._StationMeasurements
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of StationMeasurement))
            ' Assigning Nothing is ignored, so StationMeasurements always returns a collection.
            If value IsNot Nothing Then
                Me._StationMeasurements = value
            End If
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _StationMeasurements As New System.Collections.ObjectModel.Collection(Of StationMeasurement)
    ''' <summary>
    ''' A single reference that starts as Nothing. Assigning an airshed here does not add this
    ''' station to that airshed's Stations collection.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Airshed() As Airshed
        Get
            Return Me._Airshed
        End Get
        Set(value As Airshed)
            Me._Airshed = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Airshed As Airshed
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property MonitoredParameters() As System.Collections.ObjectModel.Collection(Of Parameter)
        Get
            Return Me._MonitoredParameters
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of Parameter))
            ' Rejects Nothing like the other collection setters, so MonitoredParameters is never
            ' Nothing.
            If value IsNot Nothing Then
                Me._MonitoredParameters = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created empty with the station, so callers can add parameters at once.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _MonitoredParameters As New System.Collections.ObjectModel.Collection(Of Parameter)

End Class
End Namespace
