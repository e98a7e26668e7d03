''' <summary>
''' Stand-in for the land reclamation service (/landreclamation, OData V2, LandReclamationModel.*):
''' model, projects and groups from stubs/data/landreclamation. The yearly summaries (six years
''' before the current one; AgeOfReclamation 0 marks the latest report) and the cumulative security
''' fund contributions are computed here from the projects' Footprint and Growth seeds and the
''' groups' ProjectKeys.
''' </summary>
Public Class LandReclamationService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/landreclamation", "landreclamation")
    End Sub

    Protected Overrides Sub Prepare()
        Dim lastYear = DateTime.Now.Year - 1
        Dim summaries = EntitySet("ReclamationSummaries"), historical = EntitySet("HistoricalReclamationSummaries")
        Dim names = {"ProjectName", "CompanyName", "ProjectShortName", "ProjectHistoricalName", "FacilityName", "DataStartYear"}
        For Each p In EntitySet("Projects").Rows
            Dim footprint = CDec(p.GetField("Footprint")), growth = CDec(p.GetField("Growth"))
            Dim previous As V3Entity = Nothing
            For yr = lastYear - 5 To lastYear
                Dim total = Math.Round(footprint * (1 + growth * (yr - lastYear + 5)), 1)
                Dim permanent = Math.Round(total * (0.04D + 0.01D * (yr - lastYear + 5)), 1)
                Dim row As New Dictionary(Of String, Object) From {
                    {"ReportYear", yr}, {"ProjectKey", p.GetField("Key")}, {"AgeOfReclamation", lastYear - yr},
                    {"TotalFootprint", total}, {"EPEAFootprint", Math.Round(total * 1.3D, 1)}, {"MineFootprint", Math.Round(total * 0.8D, 1)},
                    {"PlantFootprint", Math.Round(total * 0.2D, 1)}, {"Cleared", Math.Round(total * 0.1D, 1)}, {"DisturbedMinePlant", Math.Round(total * 0.6D, 1)},
                    {"ReadyForReclamation", Math.Round(total * 0.05D, 1)}, {"SoilsPlaced", Math.Round(total * 0.03D, 1)},
                    {"PermanentRecTerrestrial", permanent}, {"PermanentRecWetlandsAquatics", Math.Round(total * 0.01D, 1)},
                    {"TemporaryRecTerrestrial", Math.Round(total * 0.02D, 1)}, {"Certified", p.GetField("Certified")},
                    {"HectaresConsideredPermantlyReclaimed", permanent + Math.Round(total * 0.01D, 1)}}
                For Each n In names
                    row(n) = p.GetField(n)
                Next
                summaries.Add(row)
                Dim disturbed = Math.Round(total * 0.75D, 1), reclaimed = CDec(row("HectaresConsideredPermantlyReclaimed"))
                Dim hist As New Dictionary(Of String, Object) From {
                    {"ReportYear", yr}, {"ProjectKey", p.GetField("Key")}, {"Disturbed", disturbed}, {"Reclaimed", reclaimed},
                    {"Certified", p.GetField("Certified")}, {"Active", disturbed - reclaimed}, {"PercentReclaimed", Math.Round(reclaimed * 100 / disturbed, 1)},
                    {"AnnualDisturbed", If(previous Is Nothing, disturbed, disturbed - CDec(previous.GetField("Disturbed")))},
                    {"AnnualReclaimed", If(previous Is Nothing, reclaimed, reclaimed - CDec(previous.GetField("Reclaimed")))}}
                hist("NetDisturbed") = hist("AnnualDisturbed") - hist("AnnualReclaimed")
                For Each n In names
                    hist(n) = p.GetField(n)
                Next
                previous = historical.Add(hist)
            Next
        Next

        ' The fund of each group grows by 2500 dollars a yr for each hectare of the footprint of its
        ' members (the group's ProjectKeys).
        Dim projects = EntitySet("Projects")
        For Each g In EntitySet("ProjectGroups").Rows
            Dim members = projects.Rows.Where(Function(p) CType(g.GetField("ProjectKeys"), Object()).Contains(p.GetField("Key"))).ToList()
            Dim value = 0D
            For yr = lastYear - 5 To lastYear
                value += members.Sum(Function(m) CDec(m.GetField("Footprint"))) * 2500D
                EntitySet("CumulativeSecurityFundContributions").Add(New Dictionary(Of String, Object) From {{"Year", yr}, {"ProjectGroupKey", g.GetField("ProjectGroupKey")}, {"Value", value}})
            Next
        Next
    End Sub
End Class
