' Builds a StationWaterQuantity model of measurements for one station, parameter and sensor over a
' date range. GetData resolves the three IDs through DataQueries and widens the range to whole
' days. It then counts matching rows and fetches either one 15-row page or every row, depending on
' whether a numeric Page parameter was given. ValidateParameters reports the first of the three
' required IDs that is absent, and Type exposes the model's runtime type.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects


Namespace DataProviders
''' <summary>
''' Provides measurements based on Station ID, Parameter ID, and Sensor ID
''' </summary>
''' <remarks></remarks>
Public Class WaterQuantityMeasurementsProvider
    Implements IDataProvider

    ''' <summary>
    ''' Gets water quantity measurements for a station, parameter and sensor within a date range.
    ''' </summary>
    ''' <param name="parameters">The "StationID", "ParameterID" and "SensorID" parameters, optionally "StartDate", "EndDate" and "Page".</param>
    ''' <returns>Models.ProviderObjects.StationWaterQuantity(Of Data.WaterQuantity.Measurement)</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData

        Dim dq = New Data.DataQueries

        Dim stationID = parameters.GetParameter("StationID")
        Dim parameterID = parameters.GetParameter("ParameterID")
        Dim sensorID = parameters.GetParameter("SensorID")
        Dim model = New Models.ProviderObjects.StationWaterQuantity(Of Data.WaterQuantity.Measurement)
        ' If any of the three IDs is missing, the model is returned empty, with no station, dates
        ' or measurements set.
        If stationID IsNot Nothing And parameterID IsNot Nothing And sensorID IsNot Nothing Then
            ' The defaults cover every record, from 1 January 1900 to the last second of today.
            Dim StartDate = New Date(1900, 1, 1)
            Dim EndDate = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
            Dim startDateParam = parameters.GetParameter("StartDate")
            Dim endDateParam = parameters.GetParameter("EndDate")
            ' A StartDate that is not a recognizable date is ignored and the default is kept.
            If startDateParam IsNot Nothing Then
                If IsDate(startDateParam.Value) Then
                    StartDate = CDate(startDateParam.Value)
                End If
            End If
            If endDateParam IsNot Nothing Then
                If IsDate(endDateParam.Value) Then
                    EndDate = CDate(endDateParam.Value)
                    'Set time to end of day so no records get missed
                    EndDate = New Date(EndDate.Year, EndDate.Month, EndDate.Day, 23, 59, 59)

                End If
            End If

            ' Each ID value must convert with CInt; the Keys of the looked-up objects, not the raw
            ' IDs, are used for the count and the fetches below.
            model.Station = dq.GetWaterQuantityStation(CInt(stationID.Value))
            model.Parameter = dq.GetWaterQuantityParameter(CInt(parameterID.Value))
            model.Sensor = dq.GetWaterQuantitySensor(CInt(sensorID.Value))
            model.StartDate = StartDate
            model.EndDate = EndDate
            model.PageSize = 15
            model.TotalCount = dq.GetWaterQuantityMeasurementsCount(model.Station.Key, model.Parameter.Key, model.Sensor.Key, StartDate, EndDate)
            ' With no matching rows, the measurement queries are skipped and Measurements becomes
            ' an empty list.
            If model.TotalCount > 0 Then
                Dim pageParam = parameters.GetParameter("Page")
                ' A Page of 0 or below falls back to page 1, and Page=3 asks for page 3 of 15
                ' rows. Page=abc fails IsNumeric, so the else branch requests all rows, passing
                ' TotalCount.
                If pageParam IsNot Nothing AndAlso IsNumeric(pageParam.Value) Then
                    Dim pageIndex = 1
                    If CInt(pageParam.Value) > 0 Then
                        pageIndex = CInt(pageParam.Value)
                    End If
                    model.Measurements = dq.GetPagedWaterQuantityMeasurements(model.Station.Key, model.Parameter.Key, model.Sensor.Key, StartDate, EndDate, pageIndex, model.PageSize)
                Else
                    model.Measurements = dq.GetWaterQuantityMeasurements(model.Station.Key, model.Parameter.Key, model.Sensor.Key, StartDate, EndDate, model.TotalCount)
                End If

            Else
                model.Measurements = New List(Of Data.WaterQuantity.Measurement)
            End If
        End If
        Return model
    End Function

    Public Function GetODataURL(parameters As List(Of Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
        ' This provider offers no OData links, so callers get Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Only presence is checked, in the order StationID, ParameterID, SensorID, and the first
    ''' missing one sets errorMessage.
    ''' </summary>
    Public Function ValidateParameters(parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Dim stationID = parameters.GetParameter("StationID")
        Dim parameterID = parameters.GetParameter("ParameterID")
        Dim sensorID = parameters.GetParameter("SensorID")
        If stationID Is Nothing Then
            errorMessage = "No Station ID specified"
            Return False
        End If
        If parameterID Is Nothing Then
            errorMessage = "No Parameter ID specified"
            Return False
        End If
        If sensorID Is Nothing Then
            errorMessage = "No Sensor ID specfied"
            Return False
        End If
        Return True
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(Models.ProviderObjects.StationWaterQuantity(Of Data.WaterQuantity.Measurement))
        End Get

    End Property
End Class
End Namespace
