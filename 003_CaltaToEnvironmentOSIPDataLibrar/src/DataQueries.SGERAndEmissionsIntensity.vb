' Reads yearly greenhouse gas summaries from the oil sands data service and reshapes them into
' lists for compliance tables, intensity charts and emission history. Each function builds its own
' OilSands_Entities context over the class's _OilSandsProjectsService and queries it with LINQ. It
' then materializes the rows with ToList and filters or adjusts them in memory. For years up to
' 2007 the cogeneration efficiency credit is folded into net compliance emissions and shown as
' zero. The functions share no other state and can be called in any order.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Partial Public Class DataQueries

#Region " Table: YearlySummaryByProject "

    Public Function GetSGERDataByProjectId(ByVal projectId As Integer) As List(Of YearlySummaryByProject)
        Dim srv As New OilSands_Entities(_OilSandsProjectsService)

        Dim summaryByProject As List(Of YearlySummaryByProject) = New List(Of YearlySummaryByProject)
        Dim summaries As List(Of YearlySummaryByProject) = (From ys In srv.YearlySummariesByProject Where ys.ProjectId = projectId).ToList
        ' This filter runs in memory on the fetched rows. A row is kept if it has a compliance
        ' total or a positive EPCsGenerated, with a null count treated as 0.
        For Each y As YearlySummaryByProject In (From s In summaries Where s.TotalCompliance IsNot Nothing Or If(s.EPCsGenerated, 0) > 0).ToList
            ' The fetched objects are changed in place. For example, a 2007 row with net
            ' compliance 100 and credit 5 becomes 105 and 0.
            If (y.Year <= 2007) Then
                y.EmissionsNetCompliance = y.EmissionsNetCompliance + y.CogenEfficiencyCredit
                y.CogenEfficiencyCredit = 0
            End If

            summaryByProject.Add(y)
        Next

        Return summaryByProject
    End Function

#End Region

#Region " Table: YearlySummary "

    Public Function GetSGERTotals() As List(Of YearlySummary)
        Dim srv As New OilSands_Entities(_OilSandsProjectsService)

        Dim tmp As List(Of YearlySummary) = (From ys In srv.YearlySummaries Where ys.TotalGHGEmissions > 0).ToList
        ' The service query keeps only positive totals. This in-memory pass also requires a
        ' compliance total or generated EPCs, then removes duplicates by the type's equality.
        Dim dataVal As List(Of YearlySummary) = (From ys In tmp Where If(ys.TotalGHGEmissions, 0) > 0 And (ys.TotalCompliance IsNot Nothing Or If(ys.EPCsGenerated, 0) > 0)).Distinct.ToList

        ' create a new list that has the projected amount on a per year basis
        Dim yearlyData As New List(Of YearlySummary)
        For Each d As YearlySummary In dataVal
            ' A fresh object is filled so the fetched rows stay unchanged. Properties not copied
            ' below keep their defaults.
            Dim dat As New YearlySummary With {.Year = d.Year}
            dat.CogenEfficiencyCredit = d.CogenEfficiencyCredit
            dat.EmissionsNetCompliance = d.EmissionsNetCompliance
            ' Same fold as in the per-project query: net 100 with credit 5 becomes 105 with a
            ' credit of 0.
            If (d.Year <= 2007) Then
                dat.CogenEfficiencyCredit = 0
                dat.EmissionsNetCompliance = dat.EmissionsNetCompliance + d.CogenEfficiencyCredit
            End If

            dat.CreditsRequired = d.CreditsRequired
            dat.EPCsGenerated = d.EPCsGenerated
            dat.EPCsRetired = d.EPCsRetired
            dat.FundCreditsPurchased = d.FundCreditsPurchased
            dat.GHGFromElectricity = d.GHGFromElectricity
            dat.OffsetsSubmitted = d.OffsetsSubmitted
            dat.TotalGHGEmissions = d.TotalGHGEmissions

            yearlyData.Add(dat)
        Next

        ' Rows are sorted by year because the service order is not relied on.
        Return (From d In yearlyData Order By d.Year).ToList
    End Function

#End Region

#Region " Table: EmissionIntensity "

    Public Function GetEmissionsIntensityByProject(ByVal projectKey As Integer) As List(Of EmissionIntensity)
        Dim srv As New OilSands_Entities(_OilSandsProjectsService)

        ' Only years with a positive intensity are returned, and each value is scaled by 1000, so
        ' 0.045 becomes 45. The Project relation is requested with each row.
        Return (From ys In srv.YearlySummariesByProject.Expand("Project") Where ys.ProjectId = projectKey AndAlso ys.Emissionsintensity > 0 _
                Select New EmissionIntensity With {.Intensity = (ys.Emissionsintensity * 1000), .Year = ys.Year}).ToList
    End Function

    Public Function GetEmissionsIntensityByProjectId(ByVal projectId As Integer) As List(Of EmissionIntensity)
        Dim srv As New OilSands_Entities(_OilSandsProjectsService)

        ' There is no intensity filter here, so every year of the project is returned, including
        ' zero or missing intensities.
        Dim tmp = (From ys In srv.YearlySummariesByProject Where ys.ProjectId = projectId) _
               .Select(Function(ys) New EmissionIntensity With {.Intensity = (ys.Emissionsintensity * 1000), .Year = ys.Year})

        Return tmp.ToList
    End Function

#End Region

#Region " Emission History "

    Public Function GetEmissionHistoryByProject(ByVal projectKey As Integer) As List(Of GHGEmissionHistory)
        Dim srv As New OilSands_Entities(_OilSandsProjectsService)

        Dim emissionHistory As New List(Of GHGEmissionHistory)
        Dim emissions = (From ys In srv.YearlySummariesByProject Where ys.ProjectId = projectKey).Select(Function(ys) New With {.Year = ys.Year, .TotalGHGEmissions = ys.TotalGHGEmissions, .GHGFromElectricity = ys.GHGFromElectricity, .GHGFromProduction = ys.GHGFromProduction}).ToList
        For Each e In emissions
            Dim h As New GHGEmissionHistory With {.Year = e.Year}
            ' A row with either emission breakdown counts as SGER. Otherwise its total is reported
            ' as SGRR.
            If e.GHGFromProduction IsNot Nothing Or e.GHGFromElectricity IsNot Nothing Then
                ' SGER
                h.SGERProduction = e.GHGFromProduction
                h.SGERElectricity = e.GHGFromElectricity
                h.SGERTotal = e.TotalGHGEmissions
            Else
                ' SGRR
                h.SGRRTotal = e.TotalGHGEmissions
            End If
            emissionHistory.Add(h)
        Next

        ' The history is sorted by year.
        Return (From d In emissionHistory Order By d.Year).ToList
    End Function

#End Region

End Class
