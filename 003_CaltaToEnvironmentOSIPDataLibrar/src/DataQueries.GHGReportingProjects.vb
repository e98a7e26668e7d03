' Fetches oil sands projects from the data service and keeps those whose phases carry SGER or SGRR
' identifiers. Depending on the method, it returns whole Project entities or flattens them into
' ConsolidatedProject rows of id, identifier, name and first operator name. Every method opens its
' own OilSands_Entities context on _OilSandsProjectsService, so no state passes between calls.
' Related collections are requested with Expand, and phase filtering then runs in memory over
' every returned project.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports System.Data.Services.Client
Imports System.Linq.Dynamic
Imports System.Linq.Expressions

Partial Public Class DataQueries

#Region " T-SQL Queries "
#End Region

#Region " Oil Sands Projects "

  ''' <summary>
  ''' Returns a list rather than a single item, so an unknown projectId gives an empty list.
  ''' </summary>
  Public Function GetConsolidatedProjectsById(projectId As Integer) As List(Of ConsolidatedProject)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    ' Operators must be expanded here because the data service client does not load unexpanded
    ' navigation collections, and every row would then get an empty operator name.
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Operators")
    
    ' The Where clause becomes a service-side filter, so only matching projects are fetched when
    ' ToList runs.
    Dim regionQ = From p As Project In expandedResults
                Where p.ProjectId = projectId

    Dim regionList As List(Of Project) = regionQ.ToList
    ' A project without operators gets an empty operator name, as in every consolidated query
    ' here.
    Dim consolidatedProjectsRegion As List(Of ConsolidatedProject) = _
      (From p In regionList
       Select New ConsolidatedProject With {
         .Id = p.ProjectId,
         .ProjectIdentifier = p.ProjectIdentifier,
         .Name = p.Name,
         .Operator = If(p.Operators.Count > 0, p.Operators.First.Name, "")}).ToList

    ' Distinct removes only entries that ConsolidatedProject's own equality treats as the same,
    ' and it keeps first-seen order.
    Return consolidatedProjectsRegion.Distinct.ToList

  End Function


  Public Function GetProjectsReportingToSGER() As List(Of Project)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    ' The nested "Phases/SGERIDs" path loads each phase's SGERIDs. Expanding only "Phases" would
    ' leave those collections unloaded and exclude every project.
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Phases").Expand("Phases/SGERIDs")

    Dim projectList As New List(Of Project)
    ' Every project the service returns is pulled down and filtered here in memory.
    For Each _project As Project In expandedResults
      ' The flag stays True once any phase matches. For example, phases with SGERID counts 0, 2, 0
      ' set it on the second phase, and the project is still added only once.
      Dim includeProject As Boolean = False
      For Each phase As Phase In _project.Phases
        If phase.SGERIDs.Count > 0 Then
          includeProject = True
        End If
      Next
      If includeProject = True Then
        projectList.Add(_project)
      End If
    Next

    Return projectList

  End Function

  Public Function GetConsolidatedProjectsReportingToSGER() As List(Of ConsolidatedProject)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    ' Operators is expanded alongside the phase paths because each row takes the first operator's
    ' name.
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs")

    Dim selectedProjects As New List(Of ConsolidatedProject)
    For Each _project As Project In expandedResults
      For Each phase As Phase In _project.Phases
        If phase.SGERIDs.Count > 0 Then
          ' A row is added for each qualifying phase, so a project with three SGER phases yields
          ' three rows with equal values before the Distinct below.
          selectedProjects.Add(New ConsolidatedProject With {
                                  .Id = _project.ProjectId,
                                  .ProjectIdentifier = _project.ProjectIdentifier,
                                  .Name = _project.Name,
                                  .Operator = If(_project.Operators.Count > 0, _project.Operators.First.Name, "")})
        End If
      Next
    Next

    'Distinct
    Dim projectList As List(Of ConsolidatedProject) = selectedProjects.OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList

    ' Ordering happens before Distinct, which keeps first occurrences, so the result stays sorted
    ' by operator, then name.
    Return projectList

  End Function

  ''' <summary>
  ''' Works like GetConsolidatedProjectsReportingToSGER, except that a phase also qualifies when it
  ''' has SGRR identifiers.
  ''' </summary>
  Public Function GetConsolidatedProjectsReportingToSGERSGRR() As List(Of ConsolidatedProject)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")

    Dim selectedProjects As New List(Of ConsolidatedProject)
    For Each _project As Project In expandedResults
      For Each phase As Phase In _project.Phases
        ' Or evaluates both counts, and either non-empty collection qualifies the phase, e.g.
        ' SGERIDs 0 and SGRRIDs 1.
        If phase.SGERIDs.Count > 0 Or phase.SGRRIDs.Count > 0 Then
          selectedProjects.Add(New ConsolidatedProject With {
                                  .Id = _project.ProjectId,
                                  .ProjectIdentifier = _project.ProjectIdentifier,
                                  .Name = _project.Name,
                                  .Operator = If(_project.Operators.Count > 0, _project.Operators.First.Name, "")})
        End If
      Next
    Next

    'Distinct
    Dim projectList As List(Of ConsolidatedProject) = selectedProjects.OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList

    Return projectList

  End Function


  ''' <summary>
  ''' Returns whole Project entities with phases and both identifier sets loaded, unlike the
  ''' consolidated variant.
  ''' </summary>
  Public Function GetProjectsReportingGHG() As List(Of Project)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")

    Dim projectList As New List(Of Project)
    For Each _project As Project In expandedResults
      Dim includeProject As Boolean = False
      For Each phase As Phase In _project.Phases
        If phase.SGERIDs.Count > 0 Or phase.SGRRIDs.Count > 0 Then
          includeProject = True
        End If
      Next
      If includeProject = True Then
        projectList.Add(_project)
      End If
    Next

    Return projectList

  End Function

  ''' <summary>
  ''' Its expansions, filter and output match GetConsolidatedProjectsReportingToSGERSGRR exactly.
  ''' </summary>
  Public Function GetConsolidatedProjectsReportingGHG() As List(Of ConsolidatedProject)

    Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
    Dim expandedResults As DataServiceQuery(Of Project) = ctx.Projects.Expand("Operators").Expand("Phases").Expand("Phases/SGERIDs").Expand("Phases/SGRRIDs")

    'Get Consolidated GHG
    Dim selectedProjects As New List(Of ConsolidatedProject)
    For Each _project As Project In expandedResults
      For Each phase As Phase In _project.Phases
        If phase.SGERIDs.Count > 0 Or phase.SGRRIDs.Count > 0 Then
          selectedProjects.Add(New ConsolidatedProject With {
                                  .Id = _project.ProjectId,
                                  .ProjectIdentifier = _project.ProjectIdentifier,
                                  .Name = _project.Name,
                                  .Operator = If(_project.Operators.Count > 0, _project.Operators.First.Name, "")})
        End If
      Next
    Next

    'Distinct
    Dim projectList As List(Of ConsolidatedProject) = selectedProjects.OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList

    ' Each call builds a fresh context, so repeated calls query the service again rather than
    ' reusing earlier results.
    Return projectList

  End Function


#End Region


#Region " Common Utilities "

#End Region

End Class
