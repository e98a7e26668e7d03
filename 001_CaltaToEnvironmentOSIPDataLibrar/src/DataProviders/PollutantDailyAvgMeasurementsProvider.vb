' Produces a trend of daily average pollutant measurements over a date range. It covers either one
' pollutant across several stations or several pollutants at one station. GetData reads the
' "StationID", "PollutantID", "StartDate" and "EndDate" parameters, applies default dates, and
' records the comparison mode in MultipleStations. Parameter checks are delegated to
' Utility.ValidatePollutantTrendFilter, and no OData link is provided.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.AppModels
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class PollutantDailyAvgMeasurementsProvider
        Implements IDataProvider

        Public Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries()

            Dim stations = parameters.GetParameters("StationID")
            Dim pollutants = parameters.GetParameters("PollutantID")

            ' The default window is the 180 days ending now. Each bound is replaced only by a
            ' parameter that IsDate accepts, so a missing or unparseable date silently keeps its
            ' default.
            Dim startDate = Now.AddDays(-180)
            Dim endDate = Now
            Dim startDateParameter = parameters.GetParameter("StartDate")
            Dim endDateParameter = parameters.GetParameter("EndDate")

            If startDateParameter IsNot Nothing Then
                If IsDate(startDateParameter.Value) Then
                    startDate = CDate(startDateParameter.Value)
                End If
            End If
            If endDateParameter IsNot Nothing Then
                If IsDate(endDateParameter.Value) Then
                    endDate = CDate(endDateParameter.Value)
                End If
            End If

            Dim trendData = New PollutantTrend()
            trendData.StartDate = startDate
            trendData.EndDate = endDate

            ' With no stations and no pollutants, the trend is returned with an empty measurement
            ' list and no query is run.
            If stations.Count = 0 And pollutants.Count = 0 Then
                trendData.Measurements = New List(Of Data.Objects.AQPollutantMeasurement)
            Else
                ' Exactly one pollutant selects the station comparison: pollutant P with stations
                ' 3 and 7 queries both stations. Any other count, including zero, takes the first
                ' station together with the full pollutant list.
                If pollutants.Count = 1 Then
                    Dim stationList = stations.Select(Function(s) CInt(s.Value)).ToList()
                    trendData.Measurements = q.GetPollutantDailyAvgMeasurements(stationList, pollutants.First().Value, startDate, endDate)
                    trendData.MultipleStations = True
                Else
                    Dim pollutantList = pollutants.Select(Function(p) p.Value).ToList()
                    trendData.Measurements = q.GetPollutantDailyAvgMeasurements(CInt(stations.First().Value), pollutantList, startDate, endDate)
                    trendData.MultipleStations = False
                End If
            End If

            Return trendData

        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Return Nothing
        End Function


        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return Utility.ValidatePollutantTrendFilter(parameters, errorMessage)
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(PollutantTrend)
            End Get
        End Property

    End Class

End Namespace
