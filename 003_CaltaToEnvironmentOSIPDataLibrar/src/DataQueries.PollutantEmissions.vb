' Builds yearly greenhouse-gas emission totals for one oil-sands project. It loads the project
' with its operators and phases from the projects service and collects the SGERID and SGRRID
' reference values of its phases. Those values become a dynamic filter string over the
' specified-gas facilities. The pollutant summaries of every matching facility are pooled and
' grouped by reporting year, giving one ProjectEmission per year.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.SpecGas
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports System.Linq.Dynamic

Partial Public Class DataQueries

    Public Function GetPollutantEmissionsByProject(projectKey As Integer) As List(Of Objects.ProjectEmission)
        Dim result As List(Of Objects.ProjectEmission)

        Dim service = New SpecGasEntities(_SpecifiedGasService)
        Dim projectService = New OilSands_Entities(_OilSandsProjectsService)
        Dim projectQuery = projectService.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")
        Dim filteredList = projectQuery.Where(Function(p) p.ProjectId = projectKey)
        Dim sgerids As New List(Of String)
        Dim sgrrids As New List(Of String)
        ' First throws when no project has projectKey, so the key must exist.
        Dim proj = filteredList.First()
        For Each sgerid In proj.Phases.SelectMany(Function(ph) ph.SGERIDs)
            ' The Contains check adds each reference value only once, even when several phases
            ' share it.
            If Not sgerids.Contains(sgerid.ReferenceValue) Then sgerids.Add(sgerid.ReferenceValue)
        Next
        For Each sgrrid In proj.Phases.SelectMany(Function(dl) dl.SGRRIDs)
            If Not sgrrids.Contains(sgrrid.ReferenceValue) Then sgrrids.Add(sgrrid.ReferenceValue)
        Next
        ' "1 = 0" is an always-false clause that keeps the combined expression valid when a list
        ' is empty; with both lists empty, no facility matches and an empty list is returned.
        Dim sgerl = If(sgerids.Count > 0, sgerids.GetOrString("SGERID"), "1 = 0")
        Dim sgrrl = If(sgrrids.Count > 0, sgrrids.GetOrString("SGRRID"), "1 = 0")
        Dim sgcoll = sgerl & " or " & sgrrl
        Dim fac = service.Facilities.Expand("PollutantSummaries").Where(sgcoll)

        Dim poll As New List(Of PollutantSummary)

        For Each item In fac.ToList
            poll.AddRange(item.PollutantSummaries)
        Next
        Dim fromSgEmissions = New List(Of Objects.ProjectEmission)
        ' Only years that have at least one summary get an entry.
        For Each yr In poll.GroupBy(Function(s) s.ReportingYear)
            Dim ret = New Objects.ProjectEmission
            ret.Year = yr.Key
            ret.ProjectName = proj.Name
            ' The project needs at least one operator here.
            ret.CompanyName = proj.Operators.First.Name
            ret.CarbonDioxide = yr.Where(Function(s) s.PollutantName = "Carbon Dioxide").Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ret.Methane = yr.Where(Function(s) s.PollutantName = "Methane").Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ret.NitrousOxide = yr.Where(Function(s) s.PollutantName = "Nitrous Oxide").Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ' Prefix matching folds several compounds into one field.
            ret.Hydrofluorocarbons = yr.Where(Function(s) s.PollutantName.StartsWith("HFC")).Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ret.Perfluorocarbons = yr.Where(Function(s) s.PollutantName.StartsWith("Perfluoroe")).Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ret.SulfurHexafluoride = yr.Where(Function(s) s.PollutantName = "Sulfur Hexafluoride").Select(Function(s) s.TotalEquivalentEmissions).Sum()
            ' Total adds every summary with a positive PollutantKey, not just the six categories
            ' above.
            ret.Total = yr.Where(Function(s) s.PollutantKey > 0).Select(Function(s) s.TotalEquivalentEmissions).Sum()
            fromSgEmissions.Add(ret)
        Next

        result = fromSgEmissions

        Return result
    End Function
End Class
