''' <summary>
''' Stand-in for the specified gas reporting service (/specgas, OData V2, SpecGasModel.*): model,
''' facilities (the oil sands projects' SGER/SGRR facilities and a few others) and pollutants
''' from stubs/data/specgas. The pollutant summaries
''' are computed here for the six years before the current one: each facility's Co2e seed (tonnes
''' CO2 equivalent in the first year) grown by its yearly Growth, split over the pollutants by its
''' Shares; TotalEmissions is the equivalent divided by the pollutant's global warming potential.
''' </summary>
Public Class SpecGasService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/specgas", "specgas")
    End Sub

    Protected Overrides Sub Prepare()
        Dim summaries = EntitySet("PollutantSummaries"), pollutants = EntitySet("Pollutants").Rows
        Dim lastYear = DateTime.Now.Year - 1
        For Each f In EntitySet("Facilities").Rows
            Dim startup = CType(f.GetField("StartupDate"), DateTime?)
            For yr = lastYear - 5 To lastYear
                If startup.HasValue AndAlso startup.Value.Year > yr Then Continue For
                Dim total = CDbl(f.GetField("Co2e")) * Math.Pow(1 + CDbl(f.GetField("Growth")), yr - lastYear + 5)
                For Each share As KeyValuePair(Of String, Object) In CType(f.GetField("Shares"), IDictionary(Of String, Object))
                    Dim pollutant = pollutants.First(Function(p) CInt(p.GetField("Key")) = CInt(share.Key))
                    Dim equivalent = Math.Round(total * CDbl(share.Value), 0)
                    summaries.Add(New Dictionary(Of String, Object) From {
                        {"FacilityKey", f.GetField("Key")}, {"Regulation", If(f.GetField("SGERID") Is Nothing, "SGRR", "SGER")}, {"ReportType", "Annual"},
                        {"ReportingYear", yr}, {"ComplianceYear", yr}, {"ReportPeriodStartDate", New DateTime(yr, 1, 1)}, {"ReportPeriodEndDate", New DateTime(yr, 12, 31)},
                        {"PollutantKey", pollutant.GetField("Key")}, {"PollutantName", pollutant.GetField("Name")},
                        {"IndustryClassificationKey", f.GetField("IndustryClassificationKey")}, {"FacilityName", f.GetField("Name")},
                        {"TotalEquivalentEmissions", equivalent}, {"TotalEmissions", Math.Round(equivalent / CInt(pollutant.GetField("GWPNumber")), 2)}})
                Next
            Next
        Next
    End Sub
End Class
