' Reads oil sands project data from one OData service and greenhouse-gas pollutant summaries from
' another, joining them through the SGER and SGRR identifiers attached to each project phase. The
' emissions method loads one project with its operators and phases, builds a dynamic filter string
' from those identifiers, fetches matching facilities and totals their summaries per reporting
' year. The name methods load the same phase links to label a project by which of its phases
' report. Each call opens fresh contexts from the class's service fields.
Imports System.Data.Linq.SqlClient
Imports System.Data.Objects.SqlClient
Imports System.Data.Services.Client
Imports System.Linq.Dynamic
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Partial Public Class DataQueries

#Region "  Global Variable: Connection strings "

#Region "Public"

#End Region

#Region "Hidden"

#End Region

#End Region

  Public Function GetPollutantEmissionsByProjectId(projectId As Integer) As List(Of ProjectEmission)
    Dim specGasContext As New SpecGas.SpecGasEntities(_SpecifiedGasService)
    Dim oilSandsContext As New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)
    Dim projects = oilSandsContext.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")

    Dim query As IQueryable(Of OilSandsApi.Project) = From p In projects Where p.ProjectId = projectId
    Dim sgerIds As New List(Of String)
    Dim sgrrIds As New List(Of String)
    ' First throws when no project has the given id, so an unknown id raises rather than returning
    ' an empty list.
    Dim project As OilSandsApi.Project = query.First()
    Dim operatorNames As New List(Of String)

    ' An identifier shared by several phases is added once, so the filter repeats no clause.
    For Each sgerLink As OilSandsApi.PhaseDataLink In project.Phases.SelectMany(Function(phase) phase.SGERIDs)
      If Not sgerIds.Contains(sgerLink.ReferenceValue) Then sgerIds.Add(sgerLink.ReferenceValue)
    Next

    For Each sgrrLink As OilSandsApi.PhaseDataLink In project.Phases.SelectMany(Function(phase) phase.SGRRIDs)
      If Not sgrrIds.Contains(sgrrLink.ReferenceValue) Then sgrrIds.Add(sgrrLink.ReferenceValue)
    Next

    For Each operatorName As String In project.Operators.Select(Function(d) d.Name)
      If Not operatorNames.Contains(operatorName) Then operatorNames.Add(operatorName)
    Next

    Dim companyName As String = Extensions.ConcatValues(operatorNames.Distinct(), "/")
    ' The always-false "1 = 0" keeps the combined "or" expression valid when a project has
    ' identifiers of only one kind; with neither kind, no facility matches and the result is
    ' empty.
    Dim sgerFilter As String = If(sgerIds.Count > 0, Extensions.GetOrString(sgerIds, "SGERID"), "1 = 0")
    Dim sgrrFilter As String = If(sgrrIds.Count > 0, Extensions.GetOrString(sgrrIds, "SGRRID"), "1 = 0")
    Dim filter As String = sgerFilter & " or " & sgrrFilter

    ' The filter is a string predicate parsed by System.Linq.Dynamic, and the expand loads each
    ' facility's summaries in the same request.
    Dim facilities As IQueryable(Of SpecGas.Facility) = specGasContext.Facilities.Expand("PollutantSummaries").Where(filter)
    Dim pollutantSummaries As New List(Of SpecGas.PollutantSummary)

    For Each facility As SpecGas.Facility In facilities.ToList()
      pollutantSummaries.AddRange(facility.PollutantSummaries)
    Next

    Dim emissions As New List(Of ProjectEmission)

    ' One ProjectEmission is produced per reporting year found, so years with no summaries are
    ' absent.
    For Each yearGroup In pollutantSummaries.GroupBy(Function(s) s.ReportingYear)
      Dim emission As New ProjectEmission With {.Year = yearGroup.Key, .ProjectName = project.Name, .CompanyName = companyName}
      ' Summing an empty selection gives zero, so a gas not reported that year shows 0 rather than
      ' Nothing.
      emission.CarbonDioxide = CType(yearGroup.Where(Function(s) s.PollutantName = "Carbon Dioxide").Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      emission.Methane = CType(yearGroup.Where(Function(s) s.PollutantName = "Methane").Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      emission.NitrousOxide = CType(yearGroup.Where(Function(s) s.PollutantName = "Nitrous Oxide").Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      ' Prefix matching lets every HFC species add into one figure.
      emission.Hydrofluorocarbons = CType(yearGroup.Where(Function(s) s.PollutantName.StartsWith("HFC")).Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      emission.Perfluorocarbons = CType(yearGroup.Where(Function(s) s.PollutantName.StartsWith("Perfluoroe")).Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      emission.SulfurHexafluoride = CType(yearGroup.Where(Function(s) s.PollutantName = "Sulfur Hexafluoride").Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      ' The total takes every summary with a positive key, not only the six gases above.
      emission.Total = CType(yearGroup.Where(Function(s) s.PollutantKey > 0).Select(Function(s) s.TotalEquivalentEmissions).Sum(), Decimal?)
      emissions.Add(emission)
    Next

    Return emissions
  End Function

  Public Function GetClimateChangeNameByProjectId(projectId As Integer) As String
    Dim oilSandsContext As New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)
    ' Operators are not expanded because only phases feed the name.
    Dim projects = oilSandsContext.Projects.Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")
    Dim query As IQueryable(Of OilSandsApi.Project) = From p In projects Where p.ProjectId = projectId
    Return GetClimateChangeName(query.First())
  End Function

  Public Function GetClimateChangeNameByProject(projectId As Integer) As String
    Return GetClimateChangeNameByProjectId(projectId)
  End Function

  ''' <summary>
  ''' The project's name, followed by the phases that report to SGER or SGRR when only some of them do.
  ''' </summary>
  Public Function GetClimateChangeName(project As OilSandsApi.Project) As String
    Dim reporting = project.Phases.Where(Function(ph) ph.SGERIDs.Count > 0 OrElse ph.SGRRIDs.Count > 0).Select(Function(ph) ph.Name).ToList
    ' For example, three phases where only "Phase 2" has links give "Name (Phase 2)"; zero or
    ' three reporting phases give just the name.
    If reporting.Count = 0 OrElse reporting.Count = project.Phases.Count Then Return project.Name
    Return project.Name & " (" & String.Join(", ", reporting) & ")"
  End Function

  Public Function GetClimateChangeODataURL() As String
    Return _SpecifiedGasService.ToString
  End Function


End Class
