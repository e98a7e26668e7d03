' Three IDataProvider implementations turn a list of named request parameters into air quality
' history for one station, with DataQueries doing all database access. The raw history provider
' counts the matching rows first and then returns either one 15-row page or every matching row.
' The aggregate provider returns daily averages when any date bound is given and monthly averages
' otherwise. Both of those read the station from CasaStationID, and their ValidateParameters
' checks only that this parameter exists. When it is missing, GetData still returns an
' AQIStationHistory but fills none of its fields. Every GetODataURL in the file returns Nothing.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders

  ''' <summary>
  ''' Returns unaggregated AQI readings for one station, narrowed by optional StartDate and EndDate
  ''' parameters, with Aggregation set to None.
  ''' </summary>
  Public Class AQIStationHistoryProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim dataManager As New DataQueries

      Dim stationIDParam = parameters.GetParameter("CasaStationID")
      Dim stationAQIData As New AQIStationHistory

      Dim startDate As DateTime? = Nothing
      Dim endDate As DateTime? = Nothing

      If stationIDParam IsNot Nothing Then
        'Extract dates from parameters
        Dim startDateParam = parameters.GetParameter("StartDate")
        Dim endDateParam = parameters.GetParameter("EndDate")

        If startDateParam IsNot Nothing Then
          ' A StartDate value that IsDate rejects is skipped without an error, so startDate stays
          ' Nothing and is passed on like that.
          If IsDate(startDateParam.Value) Then
            startDate = CType(startDateParam.Value, DateTime)
          End If
        End If

        If endDateParam IsNot Nothing Then
          If IsDate(endDateParam.Value) Then
            endDate = CType(endDateParam.Value, DateTime)
            'Make the end date for the day of the stop date
            endDate = New DateTime(endDate.Value.Year, endDate.Value.Month, endDate.Value.Day, 23, 59, 59)
          End If
        End If

        stationAQIData.Station = dataManager.GetCASAStation(CType(stationIDParam.Value, Integer))

        ' The page size is stored on the result next to TotalCount. For example, 40 matching rows
        ' at 15 per page make three pages, and the last page holds 10 rows.
        stationAQIData.PageSize = 15
        stationAQIData.TotalCount = dataManager.GetStationAQIHistoryCount(CType(stationIDParam.Value, Integer), startDate, endDate)

        ' When the count is zero, the measurement query is skipped and Measurements becomes an
        ' empty list rather than staying Nothing.
        If stationAQIData.TotalCount > 0 Then
          Dim pageParam = parameters.GetParameter("Page")
          ' Paging is used only when a numeric Page parameter is present. If Page is missing or
          ' not numeric, every matching row is fetched, with TotalCount passed as the row count.
          If pageParam IsNot Nothing AndAlso IsNumeric(pageParam.Value) Then
            Dim pageNumber = 1
            ' A page of zero or less falls back to 1. For example, Page "-2" gives page 1 and Page
            ' "3" gives page 3.
            If CType(pageParam.Value, Integer) > 0 Then pageNumber = pageParam.Value
            stationAQIData.Measurements = dataManager.GetPagedStationAQIHistory(stationIDParam.Value, startDate, endDate, pageNumber, stationAQIData.PageSize)
          Else
            stationAQIData.Measurements = dataManager.GetStationAQIHistory(stationIDParam.Value, startDate, endDate, stationAQIData.TotalCount)
          End If
        Else
          stationAQIData.Measurements = New List(Of DataLibrary.Data.Objects.AQIStationHistoryMeasurement)
        End If

        stationAQIData.Aggregation = AggregationType.None
      End If

      Return stationAQIData
    End Function

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Dim stationIDParam = parameters.GetParameter("CasaStationID")

      If stationIDParam Is Nothing Then
        errorMessage = "No CASA Station Id specified"
        Return False
      End If
      Return True
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Dim dataManager As New DataQueries
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(AQIStationHistory)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Returns averaged AQI values for one station instead of raw readings, and records in
  ''' Aggregation which averaging was used.
  ''' </summary>
  Public Class AQIAggregateStationHistoryProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim dataManager As New DataQueries

      Dim stationIDParam = parameters.GetParameter("CasaStationID")
      Dim stationAQIData As New AQIStationHistory

      Dim startDate As DateTime? = Nothing
      Dim endDate As DateTime? = Nothing

      If stationIDParam IsNot Nothing Then
        'Extract dates from parameters
        Dim startDateParam = parameters.GetParameter("StartDate")
        Dim endDateParam = parameters.GetParameter("EndDate")

        If startDateParam IsNot Nothing Then
          If IsDate(startDateParam.Value) Then
            startDate = CType(startDateParam.Value, DateTime)
          End If
        End If

        If endDateParam IsNot Nothing Then
          If IsDate(endDateParam.Value) Then
            ' Unlike the raw provider, this one does not move the end date to 23:59:59, so EndDate
            ' is used exactly as parsed.
            endDate = CType(endDateParam.Value, DateTime)
          End If
        End If

        stationAQIData.Station = dataManager.GetCASAStation(CType(stationIDParam.Value, Integer))

        ' One valid bound is enough to switch to daily averages, and the other bound is passed as
        ' Nothing. Without either bound, the full monthly series is returned.
        If startDate.HasValue Or endDate.HasValue Then
          'if we have either restrict values to dates
          stationAQIData.Measurements = dataManager.GetDailyStationAQIHistory(CType(stationIDParam.Value, Integer), startDate, endDate)
          stationAQIData.Aggregation = AggregationType.DailyAverage
        Else
          stationAQIData.Measurements = dataManager.GetMonthlyStationAQIHistory(CType(stationIDParam.Value, Integer))
          stationAQIData.Aggregation = AggregationType.MonthlyAverage
        End If
      End If

      Return stationAQIData
    End Function

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Dim stationIDParam = parameters.GetParameter("CasaStationID")

      If stationIDParam Is Nothing Then
        errorMessage = "No CASA Station Id specified"
        Return False
      End If
      Return True
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Dim dataManager As New DataQueries
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(AQIStationHistory)
      End Get
    End Property
  End Class

  Public Class AQI100DayHistoryProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Throw New NotImplementedException("AQI 100 Day History query not implemented")
    End Function

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      ' This provider reads StationID here, while the other two providers in the file read
      ' CasaStationID.
      Dim stationIDParam = parameters.GetParameter("StationID")

      If stationIDParam Is Nothing Then
        errorMessage = "No Station ID specified"
        Return False
      End If
      Return True
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      Dim dataManager As New DataQueries
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(List(Of Data.Objects.AQI100DayStationHistory)())
      End Get
    End Property
  End Class
End Namespace
