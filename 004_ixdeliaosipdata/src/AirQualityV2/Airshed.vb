' Holds one airshed as an entity for the WCF Data Services client, identified by its Name and
' carrying an abbreviation, a URL and a collection of Station objects. CreateAirshed fills the
' three text fields in one call. The Stations collection starts empty and its setter rejects
' Nothing, so the property always returns a collection. Nothing here links a Station back to this
' airshed: Station.Airshed and Station.AirshedName are set separately.
Imports System.Collections.ObjectModel
Imports System

Namespace AirQualityV2
''' <summary>
''' The key attribute makes Name the value the data service client uses to identify and address each
''' airshed, so each airshed needs a distinct Name.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Name")> _
Public Class Airshed
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Shared Function CreateAirshed(name As String, abbreviation As String, uRL As String) As Airshed
        Return New Airshed() With {.Name = name, .Abbreviation = abbreviation, .URL = uRL}
    End Function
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Stations() As System.Collections.ObjectModel.Collection(Of Station)
        Get
            Return Me._Stations
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of Station))
            ' Assigning Nothing is ignored and the current collection stays, so callers never need
            ' a null check before reading or adding.
            If value IsNot Nothing Then
                Me._Stations = value
            End If
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Stations As New System.Collections.ObjectModel.Collection(Of Station)

End Class
End Namespace
