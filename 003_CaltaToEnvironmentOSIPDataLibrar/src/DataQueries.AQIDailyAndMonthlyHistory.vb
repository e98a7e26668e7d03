' Reads a station's AQI history from an archive data service, either as daily averages with
' optional date bounds or as monthly averages. Each result list is cached in the shared server
' cache for thirty minutes. Each method first builds a cache key from its arguments. On a miss, it
' queries the archive context, sorts the rows by date, projects them into
' AQIStationHistoryMeasurement items and stores the list.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports System.Web.Caching

Partial Public Class DataQueries

#Region "Variables"
#End Region

#Region "AQ Analysis"
    Public Function GetDailyStationAQIHistory(ByVal stationId As Integer, ByVal startDate As DateTime?, ByVal endDate As DateTime?) As List(Of AQIStationHistoryMeasurement)
        Dim context As New AQArchive.AQArchiveEntities(_AQArchiveService)
        ' For example, station 5 with only an end date gives "AQIDailyHistory_S5_ED" plus a
        ' fourteen-digit timestamp, so calls with different bounds never share an entry.
        Dim key = "AQIDailyHistory_S" & stationId
        If startDate.HasValue Then key = key & "_SD" & startDate.Value.ToString("yyyyMMddHHmmss")
        If endDate.HasValue Then key = key & "_ED" & endDate.Value.ToString("yyyyMMddHHmmss")
        Dim result As List(Of AQIStationHistoryMeasurement)

        ' An empty list is not Nothing, so it is cached and returned like any other result.
        If _ServerCache.Item(key) IsNot Nothing Then
            'get it out of the cache
            result = CType(_ServerCache.Item(key), List(Of AQIStationHistoryMeasurement))
        Else
            Dim items = From m In context.DailyAverageMeasurements _
                        Where m.Station.Id = stationId And m.Parameter.ShortName = "AQI"

            'add filters
            If startDate.HasValue Then items = items.Where(Function(q) q.Date >= startDate.Value)
            If endDate.HasValue Then items = items.Where(Function(q) q.Date <= endDate.Value)

            result = (From m In items _
                    Order By m.Date _
                    Select New AQIStationHistoryMeasurement With {
                        .ReadingDateTime = m.Date,
                        .Value = m.Value,
                        .StationName = m.StationName
                    }).ToList

            'add the item to the cache
            ' The entry expires thirty minutes after it is added, however often it is read.
            _ServerCache.Insert(key, result, Nothing, Now.AddMinutes(30), Cache.NoSlidingExpiration)
        End If
        Return result
    End Function

    Public Function GetMonthlyStationAQIHistory(ByVal stationId As Integer) As List(Of AQIStationHistoryMeasurement)
        Dim context As New AQArchive.AQArchiveEntities(_AQArchiveService)
        Dim key = "AQIMonthlyHistory_S" & stationId
        Dim result As List(Of AQIStationHistoryMeasurement)

        If _ServerCache.Item(key) IsNot Nothing Then
            'get it out of the cache
            result = CType(_ServerCache.Item(key), List(Of AQIStationHistoryMeasurement))
        Else
            ' Sorting by year and then month keeps the list in date order.
            Dim items = (From m In context.MonthlyAverageMeasurements _
                        Where m.Station.Id = stationId And m.Parameter.ShortName = "AQI" _
                        Order By m.Year, m.MonthNumber)

            result = (From m In items _
                    Select New AQIStationHistoryMeasurement With {
                        .ReadingDateTime = New DateTime(m.Year, m.MonthNumber, 1),
                        .Value = m.Value,
                        .StationName = m.StationName
                    }).ToList

            'add the item to the cache
            _ServerCache.Insert(key, result, Nothing, Now.AddMinutes(30), Cache.NoSlidingExpiration)
        End If

        Return result
    End Function
#End Region

End Class
