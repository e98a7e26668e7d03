' Represents a query that addresses one lake sample on an OData service, built from a context and
' resource path or from an existing single-entity query. Its Station property composes a follow-on
' query for the related station without running this one, by extending the current path with a
' Station segment.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports Microsoft.OData.Client
Imports Microsoft.OData.Edm
Imports Microsoft.OData.Client.Metadata


Namespace WaterQualityService
    <Global.Microsoft.OData.Client.OriginalNameAttribute("LakeSampleSingle")>  _
    Public Class LakeSampleSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Global.ixdelia.osip.data.WaterQualityService.LakeSample)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As Global.CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.StationSingle
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Global.ixdelia.osip.data.WaterQualityService.LakeSample))
            MyBase.New(query)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public ReadOnly Property Station() As Global.CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.StationSingle
            Get
                ' Only a composable query can be extended with a navigation segment, so reading
                ' Station on a non-composable one fails before any path is built.
                If Not Me.IsComposable Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._Station Is Nothing) Then
                    ' The station query shares this query's context.
                    Me._Station = New Global.CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.StationSingle(Me.Context, Me.GetPath("Station"))
                End If
                Return Me._Station
            End Get
        End Property
    End Class
End Namespace
