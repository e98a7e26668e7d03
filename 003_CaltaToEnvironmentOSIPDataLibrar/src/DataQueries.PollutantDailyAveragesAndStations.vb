' Reads daily average pollutant readings and parameter and station records from an air-quality
' archive service. The two measurement overloads filter by one list (parameters or stations), then
' by a single value of the other kind and an inclusive date range, sort by date and map each row
' into an AQPollutantMeasurement. They cache the mapped list for 30 minutes under a key built from
' every input. The lookup methods fetch records ten ids at a time and sort the combined result by
' name. All methods share the _AQArchiveService and _ServerCache fields.
Imports System.Web.Caching
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports System.Linq.Dynamic

Partial Public Class DataQueries

#Region "AQ"
    Public Function GetPollutantDailyAvgMeasurements(ByVal stationId As Integer, ByVal parameterIds As List(Of String), ByVal startDate As DateTime, ByVal endDate As DateTime) As List(Of AQPollutantMeasurement)
        ' Dates enter the key only as yyyyMMdd, while the query compares full DateTime values, so
        ' calls that differ only in time of day reuse the same cached list.
        Dim cacheKey As String = "AvgS" & stationId & "_P" & parameterIds.ConcatValues("-") & "_SD" & startDate.ToString("yyyyMMdd") & "_ED" & endDate.ToString("yyyyMMdd")
        Dim results As New List(Of AQPollutantMeasurement)
        If _ServerCache(cacheKey) Is Nothing Then
            Dim archiveEntities = New AQArchiveEntities(_AQArchiveService)

            ' GetOrString turns the id list into a string predicate on Parameter.Id, which Dynamic
            ' LINQ's string Where parses, so any number of ids can be matched in one query.
            Dim whereClause = parameterIds.GetOrString("Parameter.Id")
            Dim dQuery As IQueryable(Of DailyAverageMeasurement) = archiveEntities.DailyAverageMeasurements.Where(whereClause)

            ' Both date bounds are inclusive; the whole chain stays an IQueryable and runs against
            ' the service only when ToList is called. CollectionType is always "Continuous" for
            ' these rows.
            Dim selectQuery = dQuery.Where(Function(m) m.Station.Id = stationId _
                                                        AndAlso _
                                                   m.Date >= startDate And m.Date <= endDate).OrderBy(Function(m) m.Date).Select(Function(m) New AQPollutantMeasurement With {
                                                                                      .Parameter = m.ParameterName,
                                                                                      .Value = m.Value,
                                                                                      .ReadingDateTime = m.Date,
                                                                                      .Station = m.StationName,
                                                                                      .ParameterUnit = m.Parameter.UnitShort,
                                                                                          .CollectionType = "Continuous"
                                                                                          })

            results = selectQuery.ToList()

            ' Absolute expiry 30 minutes from insertion, with no sliding renewal, so frequent
            ' reads do not keep stale data alive.
            _ServerCache.Insert(cacheKey, results, Nothing, DateAndTime.Now.AddMinutes(30), Cache.NoSlidingExpiration)
        Else
            ' The cache holds the list object itself, so a caller that changes the returned list
            ' also changes what later callers receive until expiry.
            results = DirectCast(_ServerCache(cacheKey), List(Of AQPollutantMeasurement))
        End If
        Return results

    End Function
    ''' <summary>
    ''' Mirror of the overload above with the roles swapped: the list filters stations and the
    ''' single value filters the parameter.
    ''' </summary>
    Public Function GetPollutantDailyAvgMeasurements(ByVal stationIds As List(Of Integer), ByVal parameterId As String, ByVal startDate As DateTime, ByVal endDate As DateTime) As List(Of AQPollutantMeasurement)
        ' Uses the same "AvgS" prefix as the other overload. For example, stations [5] with
        ' parameter "1" and station 5 with parameters ["1"] build the same key, which is harmless
        ' here because both select the same rows.
        Dim cacheKey As String = "AvgS" & stationIds.ConcatValues("-") & "_P" & parameterId & "_SD" & startDate.ToString("yyyyMMdd") & "_ED" & endDate.ToString("yyyyMMdd")
        Dim results As New List(Of AQPollutantMeasurement)
        If _ServerCache(cacheKey) Is Nothing Then
            Dim archiveEntities = New AQArchiveEntities(_AQArchiveService)

            Dim whereClause = stationIds.GetOrString("Station.Id")
            Dim dQuery As IQueryable(Of DailyAverageMeasurement) = archiveEntities.DailyAverageMeasurements.Where(whereClause)

            Dim selectQuery = dQuery.Where(Function(m) m.Parameter.Id = parameterId _
                                                        AndAlso _
                                                   m.Date >= startDate And m.Date <= endDate).OrderBy(Function(m) m.Date).Select(Function(m) New AQPollutantMeasurement With {
                                                                                      .Parameter = m.ParameterName,
                                                                                      .Value = m.Value,
                                                                                      .ReadingDateTime = m.Date,
                                                                                      .Station = m.StationName,
                                                                                      .ParameterUnit = m.Parameter.UnitShort,
                                                                                          .CollectionType = "Continuous"
                                                                                          })

            results = selectQuery.ToList()

            _ServerCache.Insert(cacheKey, results, Nothing, DateAndTime.Now.AddMinutes(30), Cache.NoSlidingExpiration)
        Else
            results = DirectCast(_ServerCache(cacheKey), List(Of AQPollutantMeasurement))
        End If
        Return results

    End Function

    Public Function GetAQPollutants(ids As List(Of String)) As List(Of AQArchive.Parameter)
        Dim archiveEntities = New AQArchiveEntities(_AQArchiveService)

        Dim results As New List(Of AQArchive.Parameter)
        ' The division is floating-point, so a partial batch still gets a pass: 25 ids gives 2.5,
        ' rounded up to 3 passes of 10, 10 and 5. An empty list gives 0 passes and an empty
        ' result.
        Dim loops As Integer = Math.Ceiling(ids.Count / 10)
        For i = 0 To loops - 1

            Dim whereClause = ids.Skip(i * 10).Take(10).GetOrString("Id")

            results.AddRange(archiveEntities.Parameters.Where(whereClause).ToList())
        Next
        ' Each batch comes back separately, so sorting by Name happens only after all batches are
        ' combined.
        Return results.OrderBy(Function(p) p.Name).ToList()
    End Function
    Public Function GetAQStations(ids As List(Of Integer)) As List(Of AQArchive.Station)
        Dim archiveEntities = New AQArchiveEntities(_AQArchiveService)

        Dim results As New List(Of AQArchive.Station)
        ' Same batching as GetAQPollutants, applied to station ids: each pass builds a predicate
        ' on Id for at most ten ids.
        Dim loops As Integer = Math.Ceiling(ids.Count / 10)
        For i = 0 To loops - 1

            Dim whereClause = ids.Skip(i * 10).Take(10).GetOrString("Id")

            results.AddRange(archiveEntities.Stations.Where(whereClause).ToList())
        Next
        Return results.OrderBy(Function(s) s.Name).ToList()
    End Function
#End Region

End Class
