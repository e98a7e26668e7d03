' Generic holder for one water quantity parameter, station and sensor, with optional start and end
' dates, measurements of type T, and a page size and total count.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data

Namespace Models.ProviderObjects

Public Class StationWaterQuantity(Of T)
    Public Property Parameter As Data.WaterQuantity.Parameter

    Public Property Station As Data.WaterQuantity.Station

    Public Property Sensor As Data.WaterQuantity.Sensor

    Public Property StartDate As Nullable(Of DateTime)

    Public Property EndDate As Nullable(Of DateTime)

    Public Property TotalCount As Integer

    Public Property PageSize As Integer

    Public Property Measurements As List(Of T)

#Region "Helper methods for views"
    ''' <summary>
    ''' Gives the unit label for views: "cumecs" in any letter case becomes "m3/s", and any other
    ''' unit is returned unchanged. Parameter and its Units must be set, or ToLower fails on
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property Units As String
        Get
            Select Case _Parameter.Units.ToLower
                Case "cumecs"
                    Return "m3/s"
                Case Else
                    Return Parameter.Units
            End Select
        End Get
    End Property
#End Region
End Class
End Namespace
