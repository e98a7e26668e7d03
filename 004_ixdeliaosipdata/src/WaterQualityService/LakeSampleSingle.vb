Namespace WaterQualityService
'''<summary>
'''There are no comments for LakeSampleSingle in the schema.
'''</summary>
<Global.Microsoft.OData.Client.OriginalNameAttribute("LakeSampleSingle")>  _
Partial Public Class LakeSampleSingle
    Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of LakeSample)
    
    '''<summary>
    '''Initialize a new LakeSampleSingle object.
    '''</summary>
    Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    '''<summary>
    '''Initialize a new LakeSampleSingle object.
    '''</summary>
    Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        ' With isComposable False, reading Station throws.
        MyBase.New(context, path, isComposable)
    End Sub
    
    '''<summary>
    '''Initialize a new LakeSampleSingle object.
    '''</summary>
    Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of LakeSample))
        MyBase.New(query)
    End Sub
    
    '''<summary>
    '''There are no comments for Property Station in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public ReadOnly Property Station() As StationSingle
        Get
            ' Navigating to Station appends a path segment to this query, which is only allowed
            ' when the query is composable. Otherwise this throws NotSupportedException.
            If Not Me.IsComposable Then
                Throw New Global.System.NotSupportedException("The previous function is not composable.")
            End If
            ' The StationSingle is built once and cached, so repeated reads return the same
            ' instance, which shares this context. No request is sent until it is executed.
            If (Me._Station Is Nothing) Then
                Me._Station = New StationSingle(Me.Context, Me.GetPath("Station"))
            End If
            Return Me._Station
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Station As StationSingle
End Class
End Namespace
