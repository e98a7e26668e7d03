Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.OData.Client
Imports Microsoft.OData.Edm

Namespace WaterQualityService
    
    '''<summary>
    '''There are no comments for RiverSampleSingle in the schema.
    '''</summary>
    <Microsoft.OData.Client.OriginalNameAttribute("RiverSampleSingle")>  _
    Public Class RiverSampleSingle
        Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of RiverSample)
        
        ''' <summary>
        ''' Stays Nothing until Station is first read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As StationSingle
        
        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of RiverSample))
            MyBase.New(query)
        End Sub
        
        '''<summary>
        '''There are no comments for Property Station in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public ReadOnly Property Station() As StationSingle
            Get
                ' Navigating adds a segment to this query's path, so it is refused when the query
                ' cannot be composed further. This check runs on every read, even after the
                ' station query is cached.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                ' The station query is built on the first read only, and every later read returns
                ' the same instance.
                If (Me._Station Is Nothing) Then
                    ' The new query shares this query's context and uses its path extended by the
                    ' "Station" segment.
                    Me._Station = New StationSingle(Me.Context, Me.GetPath("Station"))
                End If
                Return Me._Station
            End Get
        End Property
    End Class
End Namespace
