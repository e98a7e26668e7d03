' Returns daily-average water quantity measurements for one station, parameter and sensor, with
' optional start and end dates. GetData looks up the station, parameter and sensor objects first.
' It then queries measurements by their keys and returns them in a StationWaterQuantity together
' with the dates that were used. ValidateParameters requires all three ids. If any id is missing,
' GetData returns an empty result object.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity

Namespace DataProviders
  Public Class WaterQuantityDailyAverageMeasurementsProvider
    Implements DataProviders.IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements DataProviders.IDataProvider.GetData
      Dim dataManager As New Data.DataQueries

      Dim stationIDParam = parameters.GetParameter("StationID")
      Dim paramIDParam = parameters.GetParameter("ParameterID")
      Dim sensorIDParam = parameters.GetParameter("SensorID")

      Dim daStationParameterMeasurements As New Models.ProviderObjects.StationWaterQuantity(Of NRTDailyAverage)

      ' All three ids are required. If any is absent, none of the result fields are filled.
      If stationIDParam IsNot Nothing And paramIDParam IsNot Nothing And sensorIDParam IsNot Nothing Then
        Dim startDate As DateTime? = Nothing
        Dim endDate As DateTime? = Nothing

        Dim startDateParam = parameters.GetParameter("StartDate")
        Dim endDateParam = parameters.GetParameter("EndDate")

        If startDateParam IsNot Nothing Then
          If IsDate(startDateParam.Value) Then
            startDate = CType(startDateParam.Value, DateTime)
          End If
        End If

        If endDateParam IsNot Nothing Then
          If IsDate(endDateParam.Value) Then
            ' The end date is used as parsed and is not moved to the end of that day.
            endDate = CType(endDateParam.Value, DateTime)
          End If
        End If


        daStationParameterMeasurements.Station = dataManager.GetWaterQuantityStation(CType(stationIDParam.Value, Integer))
        daStationParameterMeasurements.Parameter = dataManager.GetWaterQuantityParameter(CType(paramIDParam.Value, Integer))
        daStationParameterMeasurements.Sensor = dataManager.GetWaterQuantitySensor(CType(sensorIDParam.Value, Integer))
        ' StartDate and EndDate record the bounds that were applied, and each is Nothing when its
        ' parameter is missing or not a valid date.
        daStationParameterMeasurements.StartDate = startDate
        daStationParameterMeasurements.EndDate = endDate
        ' The query uses the Key of each looked-up object, not the raw request ids, so the three
        ' lookups above must run first.
        daStationParameterMeasurements.Measurements = dataManager.GetWaterQuantityAverageMeasurements(daStationParameterMeasurements.Station.Key, daStationParameterMeasurements.Parameter.Key, daStationParameterMeasurements.Sensor.Key, startDate, endDate)
      End If

      Return daStationParameterMeasurements
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements DataProviders.IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements DataProviders.IDataProvider.Type
      Get
        Return GetType(Models.ProviderObjects.StationWaterQuantity(Of NRTDailyAverage))
      End Get
    End Property

    ''' <summary>
    ''' The ids are checked in the order station, parameter, sensor, and only the first missing one
    ''' is reported.
    ''' </summary>
    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements DataProviders.IDataProvider.ValidateParameters
      Dim stationIDParam = parameters.GetParameter("StationID")
      Dim paramIDParam = parameters.GetParameter("ParameterID")
      Dim sensorIDParam = parameters.GetParameter("SensorID")

      If stationIDParam Is Nothing Then
        errorMessage = "No Station ID specified"
        Return False
      ElseIf paramIDParam Is Nothing Then
        errorMessage = "No Parameter ID specified"
        Return False
      ElseIf sensorIDParam Is Nothing Then
        errorMessage = "No Sensor ID specfied"
        Return False
      End If

      Return True
    End Function
  End Class
End Namespace
