Imports System.Web.Mvc
Imports ixdelia.osip.data

Namespace lightboxcontrollers
Public Class AirQualityLBController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' GET: /AirQualityLB/ChemicalMeasurements
    ''' </summary>
    Function ChemicalMeasurements(ByVal cssPage As String, ByVal station As String, ByVal type As String, ByVal archiveId As Integer) As ActionResult

        ' Set before the branch. The station and type entries are overwritten later if the current
        ' data is empty and the action falls back to the archive.
        ViewData("cssPage") = cssPage
        ViewData("stationName") = station
        ViewData("type") = type

        Dim airV2data As New ixdelia.osip.data.AirQualityV2Data
        Dim airArchiveData As New ixdelia.osip.data.AirQualityArchiveData
        ' Placeholder only: every path replaces it with a model built from the actual reading
        ' date.
        Dim model As New ChemicalMeasurementModel(Date.Now)
        Dim measurements As New List(Of ChemicalMeasurement)

        ' Lower-cases type before comparing, so "Current" also matches. Any other value skips
        ' straight to the archive code below.
        If type.ToLower() = "current" Then

            Dim readingDate As Date = airV2data.GetReadingDate(station)

            model = New ChemicalMeasurementModel(readingDate)

            Dim chemStns As IEnumerable(Of AirQualityV2.StationMeasurement) = airV2data.GetChemicalMeasurements(station, readingDate)

            ' Records parameter names already added, so only the first measurement of each
            ' parameter is kept. The order of chemStns decides which value is shown.
            Dim paraList As New List(Of String)

            For Each measure As AirQualityV2.StationMeasurement In chemStns

                If Not paraList.Contains(measure.ParameterName) Then

                    ' Dont show Air Quality Index (AQI) values
                    If measure.ParameterName <> "Air Quality Index" Then
                        ' Objective, units and decimal places come from the measurement's linked
                        ' parameter record.
                        measurements.Add(New ChemicalMeasurement(measure.ParameterName, measure.Value, measure.ReadingDate.Value, _
                                                              measure.Parameter.Objective, measure.Parameter.UnitCode, measure.Parameter.Decimals))
                        paraList.Add(measure.ParameterName)
                    End If

                End If

            Next

            ' No usable current rows, including the case where every row was the index, means
            ' falling back. The archive station name is looked up by archiveId, and execution
            ' continues into the archive code with measurements still empty.
            If measurements.Count = 0 Then
                'Use the pre AQHI archived data from the CSV files
                station = airArchiveData.GetStationName(archiveId)
                type = "Archive"

                ViewData("stationName") = station
                ViewData("type") = type

            Else
                model.ChemicalMeasurements = measurements
                Return View(model)
            End If

        End If

        ' Reached either for a non-current type or through the fallback above.
        Dim readingDateArchive As Date = airArchiveData.GetReadingDate(station)

        model = New ChemicalMeasurementModel(readingDateArchive)

        Dim chemAirStns As IEnumerable(Of AirQualityArchive.Measurement) = airArchiveData.GetChemicalMeasurements(station, readingDateArchive)

        Dim paraListAir As New List(Of String)

        For Each measure As AirQualityArchive.Measurement In chemAirStns
            If Not paraListAir.Contains(measure.ParameterName) Then

                ' Don't show Air Quality Index (AQI) values

                If measure.ParameterName <> "Air Quality Index" Then
                    ' Archive rows use MaxRangeValue as the objective and pass Nothing for
                    ' decimals, so their values display unrounded.
                    measurements.Add(New ChemicalMeasurement(measure.ParameterName, measure.Value, measure.EndDateTime.Value, _
                                                          measure.Parameter.MaxRangeValue, _
                                                          measure.Parameter.Unit, Nothing))
                    paraListAir.Add(measure.ParameterName)
                End If

            End If
        Next

        model.ChemicalMeasurements = measurements

        Return View(model)

    End Function

End Class
End Namespace
