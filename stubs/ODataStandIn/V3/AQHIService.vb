' Stand-in for the AQHI "EDW" service (/aqhi, OData V2, EDWModel.*), on the OData v1-3 stand-in engine.

''' <summary>
''' Stand-in for the AQHI service "EDW" (/aqhi, OData V2, EDWModel.*): parameters and stations
''' from stubs/data/aqhi. Computed here for the 48 hours up to the hour the stand-in starts: each
''' station with a Level reports every hour its pollutants (parameters with a Base, scattered
''' around Base x Level), the Air Quality Health Index (10/10.4 x 100 x the sum of exp(AqhiFactor x
''' reading) - 1, rounded, at least 1; its determinant is the largest term) and the Air Quality
''' Index (50 x the highest reading/Objective ratio), as 002's air quality lightbox reads them.
''' </summary>
Public Class AQHIService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/aqhi", "aqhi")
    End Sub

    Protected Overrides Sub Prepare()
        Dim started = DateTime.SpecifyKind(DateTime.Now, DateTimeKind.Unspecified)   ' written without an offset, as the service's dates
        Dim last = started.Date.AddHours(started.Hour)
        Dim parameters = EntitySet("Parameters").Rows
        Dim aqhi = parameters.First(Function(p) CStr(p.GetField("ShortName")) = "AQHI"), aqi = parameters.First(Function(p) CStr(p.GetField("ShortName")) = "AQI")
        Dim measurements = EntitySet("StationMeasurements")

        For Each s In EntitySet("Stations").Rows.Where(Function(r) r.GetField("Level") IsNot Nothing)
            Dim monitored = parameters.Where(Function(p) p.GetField("Base") IsNot Nothing AndAlso CType(s.GetField("ParameterIds"), Object()).Contains(p.GetField("Id"))).ToList()
            For k = 47 To 0 Step -1
                Dim t = last.AddHours(-k)
                Dim terms As New Dictionary(Of V3Entity, Double), worst = 0D
                Dim rows As New List(Of Dictionary(Of String, Object))
                For Each p In monitored
                    Dim r = Scatter(CInt(s.GetField("Id")), CInt(p.GetField("Id")), t.Ticks \ TimeSpan.TicksPerHour)
                    Dim value = Math.Round(CDec(p.GetField("Base")) * CDec(s.GetField("Level")) * CDec((0.5 + r) * (1 + 0.3 * Math.Sin(2 * Math.PI * (t.Hour - 9) / 24.0))), CInt(p.GetField("Decimals")))
                    rows.Add(Reading(s, p, Nothing, t, value))
                    worst = Math.Max(worst, value / CDec(p.GetField("Objective")))
                    If p.GetField("AqhiFactor") IsNot Nothing Then terms(p) = Math.Exp(CDbl(p.GetField("AqhiFactor")) * CDbl(value)) - 1
                Next
                Dim index = Math.Max(1, Math.Round(CDec(1000 / 10.4 * terms.Values.Sum())))
                Dim determinant = terms.OrderByDescending(Function(kv) kv.Value).First().Key
                rows.Insert(0, Reading(s, aqhi, determinant, t, index))
                rows.Add(Reading(s, aqi, Nothing, t, Math.Round(worst * 50)))
                For Each row In rows
                    row("Id") = measurements.Rows.Count + 1
                    measurements.Add(row)
                Next
            Next
        Next
    End Sub


    ''' <summary>One station measurement with its join fields.</summary>
    Private Shared Function Reading(s As V3Entity, p As V3Entity, determinant As V3Entity, t As DateTime, value As Decimal) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"StationId", s.GetField("Id")}, {"StationName", s.GetField("Name")}, {"ParameterId", p.GetField("Id")}, {"ParameterName", p.GetField("Name")},
            {"DeterminantParameterId", determinant?.GetField("Id")}, {"DeterminantParameterName", determinant?.GetField("Name")},
            {"ReadingDate", t}, {"Value", value}, {"AQHIStatus", "Reported"}}
    End Function
End Class
