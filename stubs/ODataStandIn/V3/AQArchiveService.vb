''' <summary>
''' Stand-in for the air quality archive (/aqarchive, OData V2, AQArchiveModel.*): stations,
''' parameters and collection methods, types and periods from stubs/data/aqarchive (station and
''' parameter ids from the lists of 001's AQ filter providers). Computed here
''' for the two years before the day the stand-in starts, for each station with a Level: a one-hour
''' reading of each pollutant (a parameter with a Base) every six hours, ending at 06:00, 12:00,
''' 18:00 and 24:00, with the station's Air Quality Index at the same time (50 x the highest
''' reading / MaxRangeValue ratio) and a 24-hour average for the pollutants marked Daily; from them
''' the daily and monthly averages and the exceedances (readings above MaxRangeValue).
''' Service operations GetMeasurements and GetMeasurementsCount: the readings of one station
''' (stationId) and parameter (parameterKey), optionally from/to (on StartDateTime, inclusive)
''' and periodId.
''' </summary>
Public Class AQArchiveService
    Inherits V3Service

    ''' <summary>The measurements of each station and parameter ("stationId_parameterKey"); set in Prepare, which runs before field initializers.</summary>
    Private Series As Dictionary(Of String, List(Of V3Entity))

    Public Sub New()
        MyBase.New("/aqarchive", "aqarchive")
    End Sub

    Protected Overrides Sub Prepare()
        Dim parameters = EntitySet("Parameters").Rows
        Dim pollutants = parameters.Where(Function(p) p.GetField("Base") IsNot Nothing).ToList()
        Dim aqi = parameters.First(Function(p) CStr(p.GetField("ShortName")) = "AQI")
        Dim periods = EntitySet("CollectionPeriods").Rows
        Dim hourly = periods.First(Function(p) CStr(p.GetField("Id")) = "1HR"), daily = periods.First(Function(p) CStr(p.GetField("Id")) = "24HR")
        Dim method = EntitySet("CollectionMethods").Rows.First(), type = EntitySet("CollectionTypes").Rows.First()
        Dim measurements = EntitySet("Measurements"), exceedances = EntitySet("Exceedances")
        Series = New Dictionary(Of String, List(Of V3Entity))
        Dim today = DateTime.SpecifyKind(DateTime.Today, DateTimeKind.Unspecified)   ' written without an offset, as the service's dates

        For Each s In EntitySet("Stations").Rows.Where(Function(r) r.GetField("Level") IsNot Nothing)
            Dim level = CDec(s.GetField("Level"))
            Dim day = today.AddYears(-2)
            While day < today
                Dim ofDay As New List(Of V3Entity)
                For h = 5 To 23 Step 6
                    Dim start = day.AddHours(h), worst = 0D
                    For Each p In pollutants
                        Dim m = Add(measurements, s, p, hourly, method, type, start, start.AddHours(1), Reading(s, p, level, start))
                        ofDay.Add(m)
                        worst = Math.Max(worst, CDec(m.GetField("Value")) / CDec(p.GetField("MaxRangeValue")))
                    Next
                    ofDay.Add(Add(measurements, s, aqi, hourly, method, type, start, start.AddHours(1), Math.Round(worst * 50)))
                Next
                For Each p In pollutants.Where(Function(r) CBool(r.GetField("Daily")))
                    Dim values = ofDay.Where(Function(m) m.GetField("ParameterKey").Equals(p.GetField("Key"))).Select(Function(m) CDec(m.GetField("Value")))
                    Add(measurements, s, p, daily, method, type, day, day.AddDays(1), Math.Round(values.Average(), 1))
                Next
                For Each g In ofDay.GroupBy(Function(m) m.GetField("ParameterKey"))
                    EntitySet("DailyAverageMeasurements").Add(Average(g, {{"Date", day}}))
                Next
                day = day.AddDays(1)
            End While
        Next

        For Each m In measurements.Rows
            Dim key = m.GetField("StationId") & "_" & m.GetField("ParameterKey")
            If Not Series.ContainsKey(key) Then Series(key) = New List(Of V3Entity)
            Series(key).Add(m)
            Dim p = parameters.First(Function(r) r.GetField("Key").Equals(m.GetField("ParameterKey")))
            If p IsNot aqi AndAlso CDec(m.GetField("Value")) > CDec(p.GetField("MaxRangeValue")) Then
                Dim row = New Dictionary(Of String, Object)(m.Values)
                row("Key") = exceedances.Rows.Count + 1
                exceedances.Add(row)
            End If
        Next
        Dim monthly = From m In EntitySet("DailyAverageMeasurements").Rows
                      Group By st = m.GetField("StationId"), pk = m.GetField("ParameterKey"), y = CDate(m.GetField("Date")).Year, mo = CDate(m.GetField("Date")).Month Into Group
        For Each g In monthly
            EntitySet("MonthlyAverageMeasurements").Add(Average(g.Group, {{"Year", g.y}, {"MonthNumber", g.mo}, {"Month", New DateTime(g.y, g.mo, 1).ToString("MMMM", Globalization.CultureInfo.InvariantCulture)}}))
        Next

        AddOperation("GetMeasurements", "Measurements", Function(r) Selected(r))
        AddOperation("GetMeasurementsCount", Nothing, Function(r) Selected(r).Count())
    End Sub

    ''' <summary>A pollutant reading: Base x station Level, a yearly cycle and a scatter; about one in 70 readings is a spike above MaxRangeValue.</summary>
    Private Shared Function Reading(s As V3Entity, p As V3Entity, level As Decimal, time As DateTime) As Decimal
        Dim hourNumber = CLng(time.Ticks \ TimeSpan.TicksPerHour)
        Dim r1 = Scatter(CInt(s.GetField("Id")), CInt(p.GetField("Key")), hourNumber), r2 = Scatter(hourNumber, CInt(p.GetField("Key")), CInt(s.GetField("Id")))
        If r2 > 0.986 Then Return Math.Round(CDec(p.GetField("MaxRangeValue")) * CDec(1.05 + r1 * 0.3), 1)
        Dim season = 1 + 0.5 * Math.Sin(2 * Math.PI * (time.DayOfYear / 365.0 + CInt(p.GetField("Key")) / 6.0))
        Return Math.Round(CDec(p.GetField("Base")) * level * CDec(season * (0.4 + 1.2 * r1)), 1)
    End Function


    Private Shared Function Add(target As V3EntityType, s As V3Entity, p As V3Entity, period As V3Entity, method As V3Entity, type As V3Entity,
                                start As DateTime, [end] As DateTime, value As Decimal) As V3Entity
        Dim key = target.Rows.Count + 1
        Return target.Add(New Dictionary(Of String, Object) From {
            {"Key", key}, {"Id", key}, {"Value", value}, {"StartDateTime", start}, {"EndDateTime", [end]},
            {"StationId", s.GetField("Id")}, {"StationName", s.GetField("Name")}, {"ParameterKey", p.GetField("Key")}, {"ParameterName", p.GetField("Name")},
            {"CollectionMethodId", method.GetField("Id")}, {"CollectionMethodName", method.GetField("Name")},
            {"CollectionTypeId", type.GetField("Id")}, {"CollectionTypeName", type.GetField("Name")},
            {"CollectionPeriodId", period.GetField("Id")}, {"CollectionPeriodName", period.GetField("Name")}})
    End Function

    ''' <summary>The average row of readings (or of daily averages, weighted by their counts) of one station and parameter.</summary>
    Private Function Average(rows As IEnumerable(Of V3Entity), extra As Object(,)) As Dictionary(Of String, Object)
        Dim first = rows.First(), weight = Function(r As V3Entity) If(r.GetField("Count"), 1)
        Dim count = rows.Sum(Function(r) CInt(weight(r)))
        Dim row As New Dictionary(Of String, Object) From {
            {"Value", Math.Round(rows.Sum(Function(r) CDec(r.GetField("Value")) * CInt(weight(r))) / count, 2)}, {"Count", count}}
        For Each n In {"StationId", "StationName", "ParameterKey", "ParameterName", "CollectionMethodId", "CollectionMethodName"}
            row(n) = first.GetField(n)
        Next
        For i = 0 To extra.GetLength(0) - 1
            row(CStr(extra(i, 0))) = extra(i, 1)
        Next
        row("Key") = If(row.ContainsKey("Date"), EntitySet("DailyAverageMeasurements"), EntitySet("MonthlyAverageMeasurements")).Rows.Count + 1
        Return row
    End Function

    Private Function Selected(r As V3Request) As IEnumerable(Of V3Entity)
        Dim rows As List(Of V3Entity) = Nothing
        If Not Series.TryGetValue(r.Param("stationId") & "_" & r.Param("parameterKey"), rows) Then Return New V3Entity() {}
        Dim from = r.Param("from"), [to] = r.Param("to"), period = r.Param("periodId")
        Return rows.Where(Function(m) (from Is Nothing OrElse CDate(m.GetField("StartDateTime")) >= CDate(from)) AndAlso
                                      ([to] Is Nothing OrElse CDate(m.GetField("StartDateTime")) <= CDate([to])) AndAlso
                                      (period Is Nothing OrElse CStr(m.GetField("CollectionPeriodId")) = CStr(period)))
    End Function
End Class
