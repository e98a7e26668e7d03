' Describes one measured parameter, identified by an integer Id. It carries names, a description,
' unit fields, a nullable Objective and a nullable Decimals, plus five collections toward station
' and community measurements and the stations that monitor it. CreateParameter fills the Id and
' five text fields, leaving ShortName, Objective and Decimals as Nothing, and every collection
' starts empty. Each collection setter rejects Nothing, so no collection getter returns Nothing.
' The class only stores data: it checks no ranges, keeps its collections independent and never
' touches Station.MonitoredParameters.
Imports System.Collections.ObjectModel
Imports System

Namespace AirQualityV2
''' <summary>
''' Marks Id as the entity key, the value the data service client uses to tell parameters apart when
''' tracking and addressing them.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>
Public Class Parameter
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Shared Function CreateParameter(ID As Integer, abbreviation As String, name As String, description As String, unitCode As String, unitCodeName As String) As Parameter
        Return New Parameter() With {.Id = ID, .Abbreviation = abbreviation, .Name = name, .Description = description, .UnitCode = unitCode, .UnitCodeName = unitCodeName}
    End Function

    ''' <summary>
    ''' An Integer, so it is 0 until set. Two new parameters left unset would share the key value 0.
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
    Public Property ShortName() As String
        Get
            Return Me._ShortName
        End Get
        Set(value As String)
            Me._ShortName = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _ShortName As String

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

    ''' <summary>
    ''' Nothing means no objective was supplied, which is different from an objective of 0.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Objective() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._Objective
        End Get
        Set(value As Global.System.Nullable(Of Decimal))
            Me._Objective = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Objective As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Stored as given and used by no member here to round Objective or any other value. Nothing is
    ''' distinct from 0.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Decimals() As Global.System.Nullable(Of Integer)
        Get
            Return Me._Decimals
        End Get
        Set(value As Global.System.Nullable(Of Integer))
            Me._Decimals = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Decimals As Global.System.Nullable(Of Integer)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property UnitCode() As String
        Get
            Return Me._UnitCode
        End Get
        Set(value As String)
            Me._UnitCode = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _UnitCode As String

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property UnitCodeName() As String
        Get
            Return Me._UnitCodeName
        End Get
        Set(value As String)
            Me._UnitCodeName = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _UnitCodeName As String

    ''' <summary>
    ''' Every collection setter follows one rule: assigning Nothing is ignored. The getter therefore
    ''' returns either the initial empty collection or the last non-Nothing collection assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property StationMeasurements() As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
        Get
            Return Me._StationMeasurements
        End Get
        Set(value As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement))
            ' In Visual Basic, Is binds tighter than Not, so this reads as Not (value Is Nothing),
            ' the same test as IsNot Nothing in Station and Airshed.
            If (Not (value) Is Nothing) Then
                Me._StationMeasurements = value
            End If
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _StationMeasurements As New Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)

    ''' <summary>
    ''' A separate collection of the same element type as StationMeasurements. The two share no
    ''' instance, so adding to one leaves the other unchanged.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property StationMeasurementsDeterminedBy() As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
        Get
            Return Me._StationMeasurementsDeterminedBy
        End Get
        Set(value As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement))
            If (Not (value) Is Nothing) Then
                Me._StationMeasurementsDeterminedBy = value
            End If
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _StationMeasurementsDeterminedBy As New Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property CommunityMeasurements() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        Get
            Return Me._CommunityMeasurements
        End Get
        Set(value As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement))
            If (Not (value) Is Nothing) Then
                Me._CommunityMeasurements = value
            End If
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _CommunityMeasurements As New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)

    ''' <summary>
    ''' Independent of CommunityMeasurements in the same way as the two station collections are
    ''' independent of each other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property CommunityMeasurementsDeterminedBy() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        Get
            Return Me._CommunityMeasurementsDeterminedBy
        End Get
        Set(value As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement))
            If (Not (value) Is Nothing) Then
                Me._CommunityMeasurementsDeterminedBy = value
            End If
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _CommunityMeasurementsDeterminedBy As New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)

    ''' <summary>
    ''' Station.MonitoredParameters covers the opposite direction of this link but is a separate
    ''' collection. Adding a station here does not add this parameter there.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property MonitoredByStation() As Global.System.Collections.ObjectModel.Collection(Of Station)
        Get
            Return Me._MonitoredByStation
        End Get
        Set(value As Global.System.Collections.ObjectModel.Collection(Of Station))
            If (Not (value) Is Nothing) Then
                Me._MonitoredByStation = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Created with the object, so a new Parameter accepts Add immediately, without a null check.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _MonitoredByStation As New Global.System.Collections.ObjectModel.Collection(Of Station)

End Class
End Namespace
