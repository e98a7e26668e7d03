' Groups one station's AQI measurement history with its aggregation type, plus a page size and a
' total count for paging.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive

Namespace Models.ProviderObjects
Public Class AQIStationHistory
    Public Property Station As Station

    Public Property Measurements As List(Of Objects.AQIStationHistoryMeasurement)

    Public Property Aggregation As AggregationType

    Public Property PageSize As Integer
    Public Property TotalCount As Integer
End Class
End Namespace
