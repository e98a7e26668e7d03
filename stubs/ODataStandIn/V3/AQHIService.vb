' Stand-in for the AQHI "EDW" service (/aqhi, OData V2, EDWModel.*), on the OData v1-3 stand-in engine.
Imports System.Globalization

''' <summary>
''' Stand-in for the AQHI service "EDW" (/aqhi, OData V2, EDWModel.*): parameters, stations,
''' airsheds, zones, objective colours and communities from stubs/data/aqhi. Computed here for
''' the 48 hours up to the hour the stand-in starts: each station with a Level reports every hour
''' its pollutants (parameters with a Base, scattered around Base x Level), the Air Quality Health
''' Index (10/10.4 x 100 x the sum of exp(AqhiFactor x reading) - 1, rounded, at least 1; its
''' determinant is the largest term) and the Air Quality Index (50 x the highest reading/Objective
''' ratio). A community repeats the AQHI rows of its StationId with the zone's messages, and its
''' CommunityAQHI holds the latest one; Dates, Times and HistoryDays cover the readings.
''' </summary>
Public Class AQHIService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/aqhi", "aqhi")
    End Sub

    Protected Overrides Sub Prepare()
        Dim inv = CultureInfo.InvariantCulture
        Dim started = DateTime.SpecifyKind(DateTime.Now, DateTimeKind.Unspecified)   ' written without an offset, as the service's dates
        Dim last = started.Date.AddHours(started.Hour)
        Dim parameters = EntitySet("Parameters").Rows, zones = EntitySet("Zones").Rows
        Dim aqhi = parameters.First(Function(p) CStr(p.GetField("ShortName")) = "AQHI"), aqi = parameters.First(Function(p) CStr(p.GetField("ShortName")) = "AQI")
        Dim measurements = EntitySet("StationMeasurements")
        Dim aqhiRows As New List(Of V3Entity)

        For Each s In EntitySet("Stations").Rows.Where(Function(r) r.GetField("Level") IsNot Nothing)
            Dim monitored = parameters.Where(Function(p) p.GetField("Base") IsNot Nothing AndAlso CType(s.GetField("ParameterIds"), Object()).Contains(p.GetField("Id"))).ToList()
            For k = 47 To 0 Step -1
                Dim t = last.AddHours(-k)
                Dim terms As New Dictionary(Of V3Entity, Double), worst = 0D
                Dim rows As New List(Of Dictionary(Of String, Object))
                For Each p In monitored
                    Dim r = Scatter(CInt(s.GetField("Id")), CInt(p.GetField("Id")), t.Ticks \ TimeSpan.TicksPerHour)
                    Dim value = Math.Round(CDec(p.GetField("Base")) * CDec(s.GetField("Level")) * CDec((0.5 + r) * (1 + 0.3 * Math.Sin(2 * Math.PI * (t.Hour - 9) / 24.0))), CInt(p.GetField("Decimals")))
                    rows.Add(Reading(s, p, Nothing, t, value, Nothing))
                    worst = Math.Max(worst, value / CDec(p.GetField("Objective")))
                    If p.GetField("AqhiFactor") IsNot Nothing Then terms(p) = Math.Exp(CDbl(p.GetField("AqhiFactor")) * CDbl(value)) - 1
                Next
                Dim index = Math.Max(1, Math.Round(CDec(1000 / 10.4 * terms.Values.Sum())))
                Dim determinant = terms.OrderByDescending(Function(kv) kv.Value).First().Key
                Dim zone = zones.First(Function(z) index >= CDec(z.GetField("MinValue")) AndAlso (z.GetField("MaxValue") Is Nothing OrElse index <= CDec(z.GetField("MaxValue"))))
                rows.Insert(0, Reading(s, aqhi, determinant, t, index, zone))
                rows.Add(Reading(s, aqi, Nothing, t, Math.Round(worst * 50), Nothing))
                For Each row In rows
                    row("Id") = measurements.Rows.Count + 1
                    Dim m = measurements.Add(row)
                    If m.GetField("ParameterId").Equals(aqhi.GetField("Id")) Then aqhiRows.Add(m)
                Next
            Next
        Next

        Dim communityRows = EntitySet("CommunityMeasurements")
        For Each c In EntitySet("Communities").Rows
            Dim own = aqhiRows.Where(Function(m) m.GetField("StationId").Equals(c.GetField("StationId"))).ToList()
            For Each m In own
                Dim zone = zones.First(Function(z) z.GetField("Id").Equals(m.GetField("ZoneId")))
                Dim row = New Dictionary(Of String, Object)(m.Values)
                row("Id") = communityRows.Rows.Count + 1
                row("CommunityId") = c.GetField("Id") : row("CommunityName") = c.GetField("Name")
                row("HealthRisk") = zone.GetField("Name")
                row("GeneralPopulationMessage") = zone.GetField("GeneralPopulationMessage") : row("AtRiskMessage") = zone.GetField("AtRiskMessage")
                communityRows.Add(row)
            Next
            Dim summary As New Dictionary(Of String, Object) From {{"Id", c.GetField("Id")}, {"CommunityId", c.GetField("Id")}, {"CommunityName", c.GetField("Name")}}
            If own.Count = 0 Then
                summary("AQHIDisabledText") = c.GetField("AQHIDisabledText")
                summary("ForecastDisabledText") = "No forecast is issued for this community."
            Else
                Dim latest = communityRows.Rows.Last()
                Dim values = own.Skip(own.Count - 24).Select(Function(m) CDec(m.GetField("Value"))).ToList()
                summary("ReadingDate") = CDate(latest.GetField("ReadingDate")).ToString("yyyy-MM-dd HH:mm", inv)
                summary("AQHI") = CDec(latest.GetField("Value")).ToString(inv)
                summary("ForecastToday") = values.Max().ToString(inv)
                summary("ForecastTonight") = values.Min().ToString(inv)
                summary("ForecastTomorrow") = Math.Round(values.Average()).ToString(inv)
                For Each n In {"HealthRisk", "GeneralPopulationMessage", "AtRiskMessage"}
                    summary(n) = latest.GetField(n)
                Next
            End If
            EntitySet("CommunityAQHIs").Add(summary)
        Next

        For Each d In measurements.Rows.Select(Function(m) CDate(m.GetField("ReadingDate")).Date).Distinct()
            EntitySet("Dates").Add(New Dictionary(Of String, Object) From {
                {"Id", CInt(d.ToString("yyyyMMdd", inv))}, {"FullDate", d}, {"Year", d.Year.ToString(inv)}, {"YearName", "CY " & d.Year},
                {"Month", d.Month}, {"MonthName", d.ToString("MMMM", inv)}, {"MonthAbbreviation", d.ToString("MMM", inv)}, {"DayOfMonth", d.Day},
                {"DayOfWeek", d.DayOfWeek.ToString()}, {"DayOfWeekAbbreviation", d.ToString("ddd", inv)},
                {"WeekDay", d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday}, {"MaxDateId", 0}, {"MinDateId", 0}})
        Next
        Dim dates = EntitySet("Dates").Rows
        EntitySet("HistoryDays").Add(New Dictionary(Of String, Object) From {
            {"Id", 1}, {"Days", dates.Count}, {"MaxDateId", dates.Last().GetField("Id")}, {"MinDateId", dates.First().GetField("Id")}})
        dates.Last().Values("MaxDateId") = 1
        dates.First().Values("MinDateId") = 1
        For h = 0 To 23
            Dim clock = New DateTime(2000, 1, 1, h, 0, 0)
            EntitySet("Times").Add(New Dictionary(Of String, Object) From {
                {"Id", h}, {"HourOfDay12", If(h Mod 12 = 0, 12, h Mod 12)}, {"HourOfDayAmPm", clock.ToString("tt", inv)}, {"HourOfDay24", h}, {"Minute", 0},
                {"Time12Hour", clock.ToString("h:mm tt", inv)}, {"Time24Hour", clock.ToString("HH:mm", inv)},
                {"DayPart", (New String() {"Night", "Morning", "Afternoon", "Evening"})(h \ 6)}})
        Next
    End Sub


    ''' <summary>One station measurement with its join fields (Date as yyyyMMdd, Time as the hour).</summary>
    Private Shared Function Reading(s As V3Entity, p As V3Entity, determinant As V3Entity, t As DateTime, value As Decimal, zone As V3Entity) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"StationId", s.GetField("Id")}, {"StationName", s.GetField("Name")}, {"ParameterId", p.GetField("Id")}, {"ParameterName", p.GetField("Name")},
            {"DeterminantParameterId", determinant?.GetField("Id")}, {"DeterminantParameterName", determinant?.GetField("Name")},
            {"ReadingDate", t}, {"Value", value}, {"AQHIStatus", "Reported"}, {"ZoneId", zone?.GetField("Id")},
            {"DateId", CInt(t.ToString("yyyyMMdd", CultureInfo.InvariantCulture))}, {"TimeId", CShort(t.Hour)}}
    End Function
End Class
