''' <summary>
''' Stand-in for the water quantity service (/waterquantity, OData V2, WaterQuantityModel.*):
''' stations, sensors, parameters and sampling intervals from stubs/data/waterquantity. Computed
''' here: hourly readings from three months before the day the stand-in starts up to its start
''' hour, "Water Flow" for stations with a Flow seed and "Water Level" for those with a Level seed,
''' and their daily averages. A flow follows its seasonal normal, Flow x (1 + Amplitude x
''' sin(2 pi (day of year - 110) / 365)), times a factor that moves from FlowStart to FlowEnd over
''' the three months, with a small scatter; a level varies by a few decimetres around its seed.
''' Service operations GetMeasurements and GetMeasurementsCount: the readings of one station
''' (stationKey) and parameter (parameterKey), optionally sensorKey and from/to (on ReadingDate, inclusive).
''' </summary>
Public Class WaterQuantityService
    Inherits V3Service

    ''' <summary>The readings of each station and parameter ("stationKey_parameterKey"); set in Prepare, which runs before field initializers.</summary>
    Private Series As Dictionary(Of String, List(Of V3Entity))

    Public Sub New()
        MyBase.New("/waterquantity", "waterquantity")
    End Sub

    Protected Overrides Sub Prepare()
        Series = New Dictionary(Of String, List(Of V3Entity))
        Dim parameters = EntitySet("Parameters").Rows, intervals = EntitySet("SamplingIntervals").Rows
        Dim hourly = intervals.First(Function(i) CStr(i.GetField("Name")) = "Hourly"), daily = intervals.First(Function(i) CStr(i.GetField("Name")) = "Daily")
        Dim measurements = EntitySet("Measurements")
        Dim started = DateTime.SpecifyKind(DateTime.Now, DateTimeKind.Unspecified)   ' written without an offset, as the service's dates
        Dim last = started.Date.AddHours(started.Hour - 1), first = started.Date.AddMonths(-3)

        For Each s In EntitySet("Stations").Rows
            Dim sensor = EntitySet("Sensors").Rows.First(Function(r) r.GetField("Key").Equals(s.GetField("Key")))
            For Each seed In {"Flow", "Level"}
                If s.GetField(seed) Is Nothing Then Continue For
                Dim p = parameters.First(Function(r) CStr(r.GetField("Name")) = "Water " & seed)
                Dim rows As New List(Of V3Entity)
                Series(s.GetField("Key") & "_" & p.GetField("Key")) = rows
                Dim t = first
                While t <= last
                    Dim noise = Scatter(CInt(s.GetField("Key")), CLng(t.Ticks \ TimeSpan.TicksPerHour)) - 0.5
                    Dim value As Double
                    If seed = "Flow" Then
                        Dim normal = CDbl(s.GetField("Flow")) * (1 + CDbl(s.GetField("Amplitude")) * Math.Sin(2 * Math.PI * (t.DayOfYear - 110) / 365.0))
                        Dim factor = CDbl(s.GetField("FlowStart")) + (CDbl(s.GetField("FlowEnd")) - CDbl(s.GetField("FlowStart"))) * (t - first).TotalHours / (last - first).TotalHours
                        value = normal * factor * (1 + 0.02 * noise)
                    Else
                        value = CDbl(s.GetField("Level")) + 0.3 * Math.Sin(2 * Math.PI * (t.DayOfYear - 110) / 365.0) + 0.02 * noise
                    End If
                    rows.Add(measurements.Add(Row(s, sensor, p, hourly, New Dictionary(Of String, Object) From {
                        {"Key", measurements.Rows.Count + 1}, {"ReadingDate", t}, {"Value", Math.Round(CDec(value), 3)}, {"DataQuality", 1}, {"DataType", 1}})))
                    t = t.AddHours(1)
                End While
                For Each d In rows.GroupBy(Function(m) CDate(m.GetField("ReadingDate")).Date)
                    EntitySet("NRTDailyAverages").Add(Row(s, sensor, p, daily, New Dictionary(Of String, Object) From {
                        {"Date", d.Key}, {"Value", Math.Round(d.Average(Function(m) CDec(m.GetField("Value"))), 3)}}))
                Next
            Next
        Next

        AddOperation("GetMeasurements", "Measurements", Function(r) Selected(r))
        AddOperation("GetMeasurementsCount", Nothing, Function(r) Selected(r).Count())
    End Sub


    ''' <summary>The values plus the keys and names of the station, sensor, parameter and interval.</summary>
    Private Shared Function Row(s As V3Entity, sensor As V3Entity, p As V3Entity, interval As V3Entity, values As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        values("StationKey") = s.GetField("Key") : values("StationName") = s.GetField("Name")
        values("SensorKey") = sensor.GetField("Key") : values("SensorName") = sensor.GetField("SensorName")
        values("ParameterKey") = p.GetField("Key") : values("ParameterName") = p.GetField("Name") : values("Units") = p.GetField("Units")
        values("SamplingIntervalKey") = interval.GetField("Key") : values("SamplingIntervalName") = interval.GetField("Name")
        Return values
    End Function

    Private Function Selected(r As V3Request) As IEnumerable(Of V3Entity)
        Dim rows As List(Of V3Entity) = Nothing
        If Not Series.TryGetValue(r.Param("stationKey") & "_" & r.Param("parameterKey"), rows) Then Return New V3Entity() {}
        Dim sensor = r.Param("sensorKey"), from = r.Param("from"), [to] = r.Param("to")
        Return rows.Where(Function(m) (sensor Is Nothing OrElse V3Expression.CompareValues(m.GetField("SensorKey"), sensor) = 0) AndAlso
                                      (from Is Nothing OrElse CDate(m.GetField("ReadingDate")) >= CDate(from)) AndAlso
                                      ([to] Is Nothing OrElse CDate(m.GetField("ReadingDate")) <= CDate([to])))
    End Function
End Class
