' Queries an air quality archive service, an oil sands projects service and an emissions manager,
' and returns lists of collection periods, exceedance counts, provincial emissions and yearly
' project summaries. Each query method opens its own service context from the Uri fields, so those
' fields must be set before any call. GetExceedanceCounts combines GetAQStations, GetAQPollutants,
' GetAQCollectionPeriods and GetAQArchiveMeasurementCount into one result table. It keeps that
' table in the shared server cache for thirty minutes, under a key built from its arguments.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.IndustrialFacilities
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports System.Data.Linq.SqlClient
Imports System.Data.SqlClient
Imports System.Linq.Dynamic
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Partial Public Class DataQueries

    'Oil Sands Projects
    Private _OilSandsProjectsService As Uri

    'AQArchive
    Private _AQArchiveService As Uri

    ''' <summary>
    ''' Shared server cache. In this class only GetExceedanceCounts reads or writes it, and it must
    ''' be assigned before that method runs.
    ''' </summary>
    Private _ServerCache As Web.Caching.Cache


    Public Function GetAllAQCollectionPeriods() As List(Of CollectionPeriod)

        Dim archive As New AQArchiveEntities(_AQArchiveService)

        ' Periods with Id "-1", "-2" or "-3" are left out of the full list.
        Return (From p In archive.CollectionPeriods Where p.Id <> "-1" And p.Id <> "-2" And p.Id <> "-3").ToList


    End Function

    Public Function GetAQCollectionPeriods(ids As List(Of String)) As List(Of CollectionPeriod)

        Dim archive As New AQArchiveEntities(_AQArchiveService)

        Dim items As New List(Of CollectionPeriod)
        ' Ids are fetched in pages of ten. For example, 23 ids give Ceiling(2.3) = 3 pages of 10,
        ' 10 and 3 ids, and an empty list gives zero pages and an empty result.
        Dim pages As Integer = CInt(Math.Ceiling(ids.Count / 10))

        For j As Integer = 0 To pages - 1
            ' GetOrString turns the current page of ids into a Dynamic LINQ predicate string on
            ' the Id property, which the string overload of Where takes.
            Dim whereStr As String = ids.Skip(j * 10).Take(10).GetOrString("Id")
            items.AddRange(archive.CollectionPeriods.Where(whereStr).ToList)
        Next

        ' The pages are merged first and then sorted by Name, so the result is ordered across all
        ' pages, not just within each page.
        Return items.OrderBy(Function(s) s.Name).ToList

    End Function

    Public Function GetExceedanceCounts(stationIds As List(Of Integer), pollutantIds As List(Of String), periodIds As List(Of String), startDate As DateTime?, endDate As DateTime?) As List(Of AQExceedanceCount)

        ' The key holds every argument, and each date is added as Ticks only when it is present,
        ' so a call with a date and a call without one are cached separately.
        Dim cacheKey As String = "EC_S" & stationIds.ConcatValues("-") & "_PO" & pollutantIds.ConcatValues("-") & "_PE" & periodIds.ConcatValues("-")

        If startDate.HasValue Then
            cacheKey &= "_SD" & startDate.Value.Ticks
        End If

        If endDate.HasValue Then
            cacheKey &= "_ED" & endDate.Value.Ticks
        End If

        Dim results As New List(Of AQExceedanceCount)


        If _ServerCache.Item(cacheKey) Is Nothing Then

            Dim archive As New AQArchiveEntities(_AQArchiveService)

            Dim stations As List(Of Station) = GetAQStations(stationIds)
            Dim pollutants As List(Of Parameter) = GetAQPollutants(pollutantIds)
            Dim periods As List(Of CollectionPeriod) = GetAQCollectionPeriods(periodIds)

            ' Makes one entry for each station × pollutant × period combination. For example, 2
            ' stations, 3 pollutants and 4 periods give 24 entries, including combinations that
            ' have no data.
            For Each Station As Station In stations
                For Each Pollutant As Parameter In pollutants
                    For Each period As CollectionPeriod In periods
                        Dim ec As New AQExceedanceCount
                        ' Plain local copies are what the query lambda below captures and sends to
                        ' the service.
                        Dim stationID As Integer = Station.Id
                        Dim pollutantKey As Integer = Pollutant.Key
                        Dim periodID As String = period.Id
                        ec.Station = Station.Name
                        ec.Pollutant = Pollutant.Name
                        ec.Period = period.Name

                        ' The exceedance query runs only when the archive has measurements for
                        ' this combination. Otherwise the entry keeps its default Count.
                        Dim count As Integer = GetAQArchiveMeasurementCount(Nothing, Nothing, stationID, pollutantKey, periodID, String.Empty, String.Empty)
                        If count > 0 Then
                            Dim exceedanceQuery As IQueryable(Of Exceedance) = archive.Exceedances.Where(Function(e) e.Station.Id = stationID And e.Parameter.Key = pollutantKey And e.CollectionPeriod.Id = periodID)

                            If startDate.HasValue Then
                                ' Together with the end-date filter, this keeps only exceedances
                                ' that lie entirely inside the requested range.
                                exceedanceQuery = exceedanceQuery.Where(Function(e) e.StartDateTime >= startDate)
                            End If

                            If endDate.HasValue Then
                                exceedanceQuery = exceedanceQuery.Where(Function(e) e.EndDateTime <= endDate)
                            End If

                            Dim measurements As Integer? = exceedanceQuery.Count

                            If measurements.HasValue Then
                                ec.Count = measurements
                            Else
                                ec.Count = 0
                            End If
                        End If
                        results.Add(ec)
                    Next

                Next

            Next


            ' The entry uses an absolute expiry thirty minutes from now, and reading it does not
            ' extend that time.
            _ServerCache.Insert(cacheKey, results, Nothing, Now.AddMinutes(30), Web.Caching.Cache.NoSlidingExpiration)

        Else
            ' Returns the list stored by an earlier call that had the same arguments.
            results = _ServerCache.Item(cacheKey)

        End If

        Return results

    End Function

    Public Function GetAQODataURL() As String

        Dim url As String = _AQArchiveService.ToString()

        Return url

    End Function

    Public Function GetLatestProvincialGHGEmissions() As List(Of ProvincialEmission)

        Dim man As New EmissionsManager()

        Return man.GetLatestYearEmissions()

    End Function

    Function GetSGERDataByProject(projectKey As Integer) As List(Of YearlySummaryByProject)

        '--project key is actually the official project ID
        Dim idFilter As Integer = projectKey

        ' Each call builds a new context against the oil sands projects service.
        Dim osc As New OilSands_Entities(_OilSandsProjectsService)


        ' Expand("Project") loads each summary's Project in the same request. The filter keeps
        ' rows with positive total emissions, where a null total counts as 0, and with either a
        ' non-negative compliance total or some EPCs generated.
        Dim summaries = (From ys In osc.YearlySummariesByProject.Expand("Project")
                         Where ys.ProjectId = idFilter And
                                 (If(ys.TotalGHGEmissions.HasValue, ys.TotalGHGEmissions, 0) > 0) And
                                 (ys.TotalCompliance >= 0 Or
                                 ys.EPCsGenerated > 0)).ToList


        Return summaries


    End Function

End Class
