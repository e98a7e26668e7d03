' Counts air quality exceedances for any mix of stations, pollutants and collection periods within
' an optional date range. ValidateParameters requires at least one of each repeated parameter.
' GetData gathers every value of each one, parses the optional StartDate and EndDate, and passes
' all of them to DataQueries.GetExceedanceCounts. The parsed dates are copied onto the result so
' the caller can see which range was applied.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders

  Public Class ExceendancesProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim dataManager As New Data.DataQueries
      Dim exceedanceList As New ExceedanceSummary

      ' GetParameters returns every parameter with the given name, so a request can carry several
      ' StationID, PollutantID or PeriodID entries.
      Dim pollutantParams = parameters.GetParameters("PollutantID")
      Dim stationParams = parameters.GetParameters("StationID")
      Dim periodParmas = parameters.GetParameters("PeriodID")

      Dim fromDate As DateTime? = Nothing
      Dim toDate As DateTime? = Nothing

      'Extract dates from parameters
      Dim startDateParam = parameters.GetParameter("StartDate")
      Dim endDateParam = parameters.GetParameter("EndDate")

      If startDateParam IsNot Nothing Then
        If IsDate(startDateParam.Value) Then
          fromDate = CType(startDateParam.Value, DateTime)
        End If
      End If

      If endDateParam IsNot Nothing Then
        If IsDate(endDateParam.Value) Then
          toDate = CType(endDateParam.Value, DateTime)
        End If
      End If

      ' Only station values are converted to Integer, and CType throws on a non-numeric one.
      ' Pollutant and period values are passed through unconverted.
      exceedanceList.Exceedances = dataManager.GetExceedanceCounts(stationParams.Select(Function(p) CType(p.Value, Integer)).ToList(), _
                                                                              pollutantParams.Select(Function(p) p.Value).ToList(), _
                                                                              periodParmas.Select(Function(p) p.Value).ToList(), _
                                                                              fromDate, toDate)
      ' From and To hold the parsed bounds. Each one is Nothing when its parameter is missing or
      ' fails IsDate.
      exceedanceList.From = fromDate
      exceedanceList.To = toDate

      Return exceedanceList
    End Function

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Dim pollutantParams = parameters.GetParameters("PollutantID")
      Dim stationParams = parameters.GetParameters("StationID")
      Dim periodParmas = parameters.GetParameters("PeriodID")

      ' The all-empty message takes priority. After that, only the first missing kind is reported.
      ' For example, stations given with no pollutants and no periods produces "Must select at
      ' least one pollutant".
      If pollutantParams.Count = 0 And stationParams.Count = 0 And periodParmas.Count = 0 Then
        errorMessage = "Must select at least one station, pollutant and collection period"
        Return False
      ElseIf pollutantParams.Count = 0 Then
        errorMessage = "Must select at least one pollutant"
        Return False
      ElseIf stationParams.Count = 0 Then
        errorMessage = "Must select at least one station"
        Return False
      ElseIf periodParmas.Count = 0 Then
        errorMessage = "Must select at least one collection period"
        Return False
      End If

      Return True
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Dim dataManager As New Data.DataQueries
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(ExceedanceSummary)
      End Get
    End Property
  End Class
End Namespace
