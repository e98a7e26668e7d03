' Provides a typed OData client query that addresses a single RiverSample entity, building on
' DataServiceQuerySingle. The constructors hand a context and resource path, or an existing query,
' to the base class. The Station property navigates to the related station by extending this
' query's path with "Station", and it keeps the result after the first read.
Option Strict On
Option Explicit On
Namespace WaterQualityService
    '''<summary>
    '''There are no comments for RiverSampleSingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("RiverSampleSingle")> _
    Public Class RiverSampleSingle
        Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of RiverSample)

        ''' <summary>
        ''' Holds the Station navigation query; Nothing until the Station property is first read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As StationSingle
        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub

        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            ' When isComposable is False, any later read of Station throws instead of building a
            ' path.
            MyBase.New(context, path, isComposable)
        End Sub

        '''<summary>
        '''Initialize a new RiverSampleSingle object.
        '''</summary>
        Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of RiverSample))
            MyBase.New(query)
        End Sub

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Station")> _
        Public ReadOnly Property Station() As StationSingle
            Get
                ' Navigation appends a segment to this query's path, so a non-composable query
                ' must refuse it.
                If Not Me.IsComposable Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                ' Repeated reads return the same StationSingle, which shares this query's context.
                If (Me._Station Is Nothing) Then
                    Me._Station = New StationSingle(Me.Context, Me.GetPath("Station"))
                End If
                Return Me._Station
            End Get
        End Property

    End Class

End Namespace
