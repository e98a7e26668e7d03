Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace DataProviders
''' <summary>
''' Returns a PollutantTrend of air measurements, either for one pollutant across several stations
''' or for one station across several pollutants.
''' </summary>
Public Class PollutantMeasurementsProvider
    Implements IDataProvider

    ''' <summary>
    ''' Get the measurements for the stations and pollutants between the start and end dates
    ''' </summary>
    ''' <param name="parameters">Parameters:
    ''' StationID(s)
    ''' PollutantID(s)
    ''' StartDate
    ''' EndDate</param>
    ''' <returns>PollutantTrend object</returns>
    ''' <remarks>This function abstracts the DataAccess layer and exposes a single call to the web layer that handles returning data to the user through the website
    ''' or OData web service. Without dates, the measurements of the last 180 days are returned.</remarks>
    Public Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim q As New DataQueries()
        Dim stationIds = parameters.GetParameters("StationID")
        Dim pollutantIDs = parameters.GetParameters("PollutantID")

        ' The defaults cover the 180 days ending now. A supplied date replaces its default only
        ' when IsDate accepts its value, so an unparseable date falls back to the default without
        ' an error.
        Dim startDate = Now.AddDays(-180)
        Dim endDate = Now

        Dim startDateParam = parameters.GetParameter("StartDate")
        Dim endDateParam = parameters.GetParameter("EndDate")

        If startDateParam IsNot Nothing Then
            If IsDate(startDateParam.Value) Then startDate = CDate(startDateParam.Value)
        End If

        If endDateParam IsNot Nothing Then
            If IsDate(endDateParam.Value) Then endDate = CDate(endDateParam.Value)
        End If

        Dim trend As New DataLibrary.Models.ProviderObjects.PollutantTrend()
        trend.StartDate = startDate
        trend.EndDate = endDate

        ' With no stations and no pollutants, the trend holds an empty list instead of Nothing.
        ' Validation accepts this case.
        If stationIds.Count = 0 And pollutantIDs.Count = 0 Then
            trend.Measurements = New List(Of AQPollutantMeasurement)()
        Else
            ' Exactly one pollutant selects the per-station query, even when there is only one
            ' station, so MultipleStations is True in that case. In every other case the first
            ' station is paired with all of the pollutants. This relies on validation having run
            ' first: extra stations would be dropped here, and an empty station list makes First()
            ' throw.
            If pollutantIDs.Count = 1 Then
                'multi stations
                Dim stations = stationIds.Select(Function(s) CInt(s.Value)).ToList()
                Dim allMeasurements As List(Of AQPollutantMeasurement) = q.GetPollutantMeasurements(stations, pollutantIDs.First().Value, startDate, endDate)
                trend.Measurements = allMeasurements
                trend.MultipleStations = True
            Else
                'multi pollutants
                Dim pollutants = pollutantIDs.Select(Function(p) p.Value).ToList()
                Dim allMeasurements As List(Of AQPollutantMeasurement) = q.GetPollutantMeasurements(CInt(stationIds.First().Value), pollutants, startDate, endDate)
                trend.Measurements = allMeasurements
                trend.MultipleStations = False
            End If
        End If

        ' Only multi-station results are sorted, which groups each station's points together. LINQ
        ' OrderBy is stable, so points within a station keep the order the query returned.
        If trend.MultipleStations Then
            trend.Measurements = trend.Measurements.OrderBy(Function(m) m.Station).ToList
        End If

        Return trend
    End Function

    ''' <summary>
    ''' Get the URL to access the OData for this provider's data
    ''' </summary>
    ''' <param name="parameters">Parameters specified by the user/application. Typically this function
    ''' can be ignored by providers, except for the FilteringProvider provider.</param>
    ''' <returns>URL to provider's data source</returns>
    ''' <remarks></remarks>
    Public Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim q As New DataQueries()

        Return Nothing
    End Function

    ''' <summary>
    ''' Validate the parameters before retrieving data
    ''' </summary>
    ''' <param name="parameters">The parameters to validate</param>
    ''' <param name="errorMessage">Any error messages to pass back to the user. This param is passed by reference.</param>
    ''' <returns>True if the parameters passed validation, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters

        Return Utility.ValidatePollutantTrendFilter(parameters, errorMessage)

    End Function

    ''' <summary>
    ''' Get the type of object the provider returns
    ''' </summary>
    ''' <value></value>
    ''' <returns>Type of object the provider returns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Type() As Object Implements IDataProvider.Type
        Get
            Return GetType(DataLibrary.Models.ProviderObjects.PollutantTrend)
        End Get
    End Property

End Class
End Namespace
