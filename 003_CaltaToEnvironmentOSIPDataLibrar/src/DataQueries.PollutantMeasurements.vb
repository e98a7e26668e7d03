' Fetches pollutant measurements from the AQ archive OData service and caches each result list in
' the server cache for thirty minutes. Both overloads follow the same path: build a cache key,
' return the cached list on a hit, and otherwise query, sort by reading time and store the result.
' One overload takes one station and several parameters; the other takes several stations and one
' parameter.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive
Imports Microsoft.OData.Client
Imports System.Web
Imports Microsoft.Data.OData.Query
Imports Microsoft.Data.OData.Query.SemanticAst
Imports Microsoft.Data.OData
Imports Microsoft.Data.OData.Atom
Imports Microsoft.OData.Core
Imports Microsoft.OData.Edm
Imports System.Data.Objects.SqlClient.SqlFunctions
Imports System.Linq.Dynamic
Partial Public Class DataQueries

    ''' <summary>
    ''' Returns readings for one station across the given parameters, with start times between
    ''' startDate and endDate inclusive.
    ''' </summary>
    Public Function GetPollutantMeasurements(stationId As Integer, parameterIds As List(Of String), startDate As Date, endDate As Date) As List(Of AQPollutantMeasurement)
        Dim entities As New AQArchive.AQArchiveEntities(_AQArchiveService)
        ' The key keeps only the day part of each date, so calls that differ only in time of day
        ' share one entry. The key also follows list order, so the same parameters in another
        ' order get their own entry.
        Dim dbKey As String = "S" & stationId & "_P" & parameterIds.ConcatValues("-") & "_SD" & startDate.ToString("yyyyMMdd") & "_ED" & endDate.ToString("yyyyMMdd")
        Dim values As New List(Of AQPollutantMeasurement)

        If _ServerCache(dbKey) IsNot Nothing Then
            ' A hit returns the cached list object itself, so callers changing it also change what
            ' later callers get.
            values = _ServerCache(dbKey)
        Else
            ' Builds a string predicate over Parameter.Id for the Dynamic LINQ Where below.
            Dim parameters = parameterIds.GetOrString("Parameter.Id")
            Dim results = entities.Measurements.Where(parameters).
                Where(Function(m) m.Station.Id = stationId AndAlso
                      m.StartDateTime >= startDate AndAlso
                      m.StartDateTime <= endDate).
                Select(Function(m) New AQPollutantMeasurement With {.Parameter = m.ParameterName, .Value = m.Value, .ReadingDateTime = m.StartDateTime, .Station = m.StationName, .ParameterUnit = m.Parameter.UnitShort, .CollectionType = m.CollectionTypeName}).ToList()
            ' Sorting runs in memory after ToList.
            values = (From d In results Order By d.ReadingDateTime).ToList

            ' The entry expires thirty minutes after insertion, however often it is read.
            _ServerCache.Insert(dbKey, values, Nothing, Now.AddMinutes(30), System.Web.Caching.Cache.NoSlidingExpiration)
        End If
        Return values
    End Function

    Public Function GetPollutantMeasurements(stationIds As List(Of Integer), parameterId As String, startDate As Date, endDate As Date) As List(Of AQPollutantMeasurement)
        Dim dbKey As String = "S" & stationIds.ConcatValues("-") & "_P" & parameterId & "_SD" & startDate.ToString("yyyyMMdd") & "_ED" & endDate.ToString("yyyyMMdd")
        Dim values As New List(Of AQPollutantMeasurement)

        If _ServerCache(dbKey) IsNot Nothing Then
            values = _ServerCache(dbKey)
        Else
            Dim entities As New AQArchive.AQArchiveEntities(_AQArchiveService)
            ' Here the string predicate covers Station.Id instead, and parameterId goes into the
            ' typed filter.
            Dim stations = stationIds.GetOrString("Station.Id")
            Dim results = entities.Measurements.Where(stations).
                Where(Function(m) m.Parameter.Id = parameterId And
                      m.StartDateTime >= startDate And
                      m.StartDateTime <= endDate).
                Select(Function(m) New AQPollutantMeasurement With {.Parameter = m.ParameterName, .Value = m.Value, .ReadingDateTime = m.StartDateTime, .Station = m.StationName, .ParameterUnit = m.Parameter.UnitShort, .CollectionType = m.CollectionTypeName}).ToList()
            values = (From d In results Order By d.ReadingDateTime).ToList

            _ServerCache.Insert(dbKey, values, Nothing, Now.AddMinutes(30), System.Web.Caching.Cache.NoSlidingExpiration)
        End If
        Return values
    End Function

End Class
