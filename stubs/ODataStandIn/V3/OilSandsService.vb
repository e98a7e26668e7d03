''' <summary>
''' Stand-in for the oil sands API (/oilsands, OData V3, OilSandsModel.Models.*): model and rows
''' from stubs/data/oilsands; the yearly summaries by project, by industry type and in total, and
''' the yearly total production, are computed here from YearlySeeds.json for the six years before
''' the current one. The seeds' intensities (water and GHG per m3) hold for the first year and then
''' drift by a few percent a year, differently for each project, year and measure.
''' </summary>
Public Class OilSandsService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/oilsands", "oilsands")
    End Sub

    Protected Overrides Sub Prepare()
        Const M3ToBarrels As Decimal = 6.2898D
        Dim seeds = CType(New Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(IO.File.ReadAllText(IO.Path.Combine(Program.DataRoot, "oilsands", "YearlySeeds.json"))), Object())
        Dim projects = EntitySet("Projects")
        Dim byProject = EntitySet("YearlySummariesByProject")
        Dim lastYear = DateTime.Now.Year - 1
        ' A seed: ProjectId, first-yr Production (m3), yearly Growth, fresh and brackish water
        ' intensities (m3 water per m3 oil), GHG (tonnes per m3) and the SGER regime ("SGER", "SGRR" or none);
        ' only SGER projects split their emissions into production and electricity.
        ' Water use is in m3, as production is (002 shows it divided by 1e6 as million m3).
        ' Each year after the first moves each intensity by a step between -4% and +2% (a slow
        ' improvement on the whole), fixed by the project, the year and the measure (1 fresh,
        ' 2 brackish, 3 GHG).
        For Each seed As Dictionary(Of String, Object) In seeds
            Dim project = projects.Rows.First(Function(p) CInt(p.GetField("ProjectId")) = CInt(seed("ProjectId")))
            Dim industry = CStr(project.Type.Navigations("Phases").Resolve(project).First().GetField("IndustryType"))
            Dim drift = {0D, 1D, 1D, 1D}
            For yr = lastYear - 5 To lastYear
                If yr > lastYear - 5 Then
                    For measure = 1 To 3
                        drift(measure) *= CDec(0.99 + 0.06 * (Scatter(CInt(seed("ProjectId")), yr, measure, 1) - 0.5))
                    Next
                End If
                Dim volume = Math.Round(CDec(seed("Production")) * CDec(Math.Pow(1 + CDbl(seed("Growth")), yr - lastYear + 5)), 0)
                Dim fresh = Math.Round(volume * CDec(seed("Fresh")) * drift(1), 0)
                Dim brackish = If(CDec(seed("Brackish")) > 0, CType(Math.Round(volume * CDec(seed("Brackish")) * drift(2), 0), Decimal?), Nothing)
                Dim ghg = Math.Round(volume * CDec(seed("Ghg")) * drift(3), 0)
                Dim row As New Dictionary(Of String, Object) From {
                    {"YearlySummaryId", byProject.Rows.Count + 1}, {"Year", yr}, {"ProjectId", project.GetField("ProjectId")},
                    {"ProjectIdentifier", project.GetField("ProjectIdentifier")}, {"IndustryType", industry}, {"Production", volume},
                    {"FreshWaterUse", fresh}, {"BrackishWaterUse", brackish},
                    {"TotalGHGEmissions", ghg}}
                If industry = "Upgrader" Then row("TotalSyntheticCrudeOil") = volume
                If industry = "Oil Sands Mine" Then row("TotalBitumen") = volume : row("TotalMarketableOilSandsProduction") = Math.Round(volume * 0.9D, 0)
                If industry.Contains("In Situ") Then row("TotalMarketableInSituBitumen") = volume : row("TotalMarketableOilSandsProduction") = volume
                If CStr(seed("Sger")) = "SGER" Then
                    row("GHGFromElectricity") = Math.Round(ghg * 0.15D, 0) : row("GHGFromProduction") = ghg - Math.Round(ghg * 0.15D, 0)
                    row("CreditsRequired") = Math.Round(ghg * 0.12D, 0)
                    row("TotalCompliance") = Math.Round(ghg * 0.12D, 0)
                    row("EmissionsNetCompliance") = Math.Round(ghg * 0.1D, 0)
                    row("EPCsGenerated") = If(CDec(seed("Ghg")) < 0.5D, CInt(ghg * 0.02D), 0)
                    row("CogenEfficiencyCredit") = If(CBool(project.Type.Navigations("Operators").Resolve(project).Any(Function(o) CBool(o.GetField("IsCogeneration")))), Math.Round(ghg * 0.01D, 0), 0D)
                End If
                AddMeasures(row)
                byProject.Add(row)
            Next
        Next

        ' Industry-type and total rows are sums of the project rows.
        Dim byType = EntitySet("YearlySummariesByIndustryType"), totals = EntitySet("YearlySummaries"), production = EntitySet("YearlyTotalProduction")
        For Each g In byProject.Rows.GroupBy(Function(r) Tuple.Create(CInt(r.GetField("Year")), CStr(r.GetField("IndustryType")))).OrderBy(Function(g2) g2.Key.Item1)
            Dim row = Sum(g)
            row("YearlyIndustryTypeSummaryId") = byType.Rows.Count + 1
            row("IndustryType") = g.Key.Item2
            byType.Add(row)
        Next
        For Each g In byProject.Rows.GroupBy(Function(r) CInt(r.GetField("Year")))
            Dim row = Sum(g)
            row("YearlySummaryId") = totals.Rows.Count + 1
            totals.Add(row)
            Dim mining = g.Sum(Function(r) If(CType(r.GetField("TotalBitumen"), Decimal?), 0D))
            Dim thermal = g.Sum(Function(r) If(CType(r.GetField("TotalMarketableInSituBitumen"), Decimal?), 0D))
            Dim sco = g.Sum(Function(r) If(CType(r.GetField("TotalSyntheticCrudeOil"), Decimal?), 0D))
            production.Add(New Dictionary(Of String, Object) From {
                {"Year_Int_Sort", g.Key}, {"Year", g.Key.ToString()},
                {"TotalThermalInSituBitumenM3", thermal}, {"TotalThermalInSituBitumenBBL", Math.Round(thermal * M3ToBarrels, 0)},
                {"TotalMiningBitumenM3", mining}, {"TotalMiningBitumenBBL", Math.Round(mining * M3ToBarrels, 0)},
                {"TotalSyntheticCrudeOilM3", sco}, {"TotalSyntheticCrudeOilBBL", Math.Round(sco * M3ToBarrels, 0)}})
        Next
    End Sub

    Private Shared ReadOnly Summed As String() = {"Production", "FreshWaterUse", "BrackishWaterUse", "TotalGHGEmissions", "GHGFromElectricity", "GHGFromProduction",
        "CreditsRequired", "TotalCompliance", "EmissionsNetCompliance", "EPCsGenerated", "CogenEfficiencyCredit", "TotalBitumen", "TotalSyntheticCrudeOil",
        "TotalMarketableInSituBitumen", "TotalMarketableOilSandsProduction"}

    Private Shared Function Sum(rows As IEnumerable(Of V3Entity)) As Dictionary(Of String, Object)
        Dim row As New Dictionary(Of String, Object) From {{"Year", rows.First().GetField("Year")}}
        For Each name In Summed
            Dim values = rows.Select(Function(r) r.GetField(name)).Where(Function(v) v IsNot Nothing).ToList()
            row(name) = If(values.Count = 0, Nothing, CObj(values.Sum(Function(v) CDec(v))))
        Next
        AddMeasures(row)
        Return row
    End Function

    ''' <summary>Intensities (water per unit of production, tonnes GHG per barrel) from the volumes.</summary>
    Private Shared Sub AddMeasures(row As Dictionary(Of String, Object))
        Dim production = CDec(row("Production"))
        If production <= 0 Then Return
        Dim fresh = CType(row("FreshWaterUse"), Decimal?), brackish = CType(row("BrackishWaterUse"), Decimal?)
        row("FreshWaterUseIntensity") = Math.Round(fresh.GetValueOrDefault() / production, 2)
        If brackish.HasValue Then row("BrackishWaterUseIntensity") = Math.Round(brackish.Value / production, 2)
        row("TotalWaterUseIntensity") = Math.Round((fresh.GetValueOrDefault() + brackish.GetValueOrDefault()) / production, 2)
        If row("TotalGHGEmissions") IsNot Nothing Then row("Emissionsintensity") = Math.Round(CDec(row("TotalGHGEmissions")) / (production * 6.2898D), 4)
    End Sub
End Class
