Imports System.Linq.Dynamic
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Partial Public Class DataQueries

    ''' <summary>
    ''' Finds the projects that have at least one yearly summary with a positive fresh-water use
    ''' intensity.
    ''' </summary>
    Public Function GetProjectsWithWaterUseIntensity() As List(Of ixdelia.osip.data.OilSandsApi.Project)
        Dim context = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' Expand makes each summary carry its Project in the same response, so reading ys.Project
        ' needs no further request per row.
        Dim projects = (From ys In
                         context.YearlySummariesByProject.Expand("Project")
                        Where ys.FreshWaterUseIntensity > 0
                        Select New With {.FreshWaterUseintensity = ys.FreshWaterUseIntensity,
                                         .Project = ys.Project}).ToList

        ' A project with several qualifying years yields several rows. Distinct collapses them
        ' using the equality that Project defines.
        Return projects.Where(Function(s) s.FreshWaterUseintensity > 0).Select(Function(s) s.Project).Distinct().ToList
    End Function

    ''' <summary>
    ''' Builds a flat project list, sorted by operator and then name, from the years that have a
    ''' positive fresh-water use intensity.
    ''' </summary>
    Public Function GetConsolidatedProjectsWithWaterUseIntensity() As List(Of Objects.ConsolidatedProject)
        Dim context = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' Nothing is fetched yet; the query runs when AsEnumerable is enumerated, bringing each
        ' qualifying summary with its project and that project's operators.
        Dim projects = From y As YearlySummaryByProject In
                        context.YearlySummariesByProject.Expand("Project").Expand("Project/Operators")
                        Where y.FreshWaterUseIntensity > 0


        ' Each qualifying year yields one row, so the same project arrives once per year before
        ' Distinct, which compares by whatever equality ConsolidatedProject defines.
        Return projects.AsEnumerable.Select(Function(a) a.Project).Select(
            Function(p)
                ' Only the first operator is kept. A project with no operators gets an empty
                ' operator name, which sorts ahead of every named operator.
                Return New Objects.ConsolidatedProject With {
                  .Id = p.ProjectId,
                  .ProjectIdentifier = p.ProjectIdentifier,
                  .Name = p.Name,
                  .Operator = If(p.Operators.Count > 0, p.Operators.First.Name, "")
                }
            End Function
            ).OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList
    End Function

    Public Function GetConsolidatedProjectsWithWaterUse() As List(Of Objects.ConsolidatedProject)
        Dim context = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' A year qualifies when either fresh or brackish water use is positive, so a project with
        ' only brackish use is still listed.
        Dim projects = From y As YearlySummaryByProject In
                       context.YearlySummariesByProject.Expand("Project").Expand("Project/Operators")
                       Where (y.FreshWaterUse > 0 Or y.BrackishWaterUse > 0)

        ' This uses the same mapping, ordering and Distinct step as the intensity list, so both
        ' lists present projects alike.
        Return projects.AsEnumerable.Select(Function(a) a.Project).Select(Function(p) New Objects.ConsolidatedProject With {
                                                                  .Id = p.ProjectId,
                                                                  .ProjectIdentifier = p.ProjectIdentifier,
                                                                  .Name = p.Name,
                                                                  .Operator = If(p.Operators.Count > 0, p.Operators.First.Name, "")}).
                     OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).Distinct.ToList
    End Function

    Public Function GetConsolidatedProjectsWithProduction() As List(Of Objects.ConsolidatedProject)
        Dim context = New OilSandsApi.OilSands_Entities(_OilSandsProjectsService)

        ' Only years with positive Production qualify, and the result is shaped and sorted as in
        ' the two water-use lists.
        Dim projects = From s As YearlySummaryByProject In
                       context.YearlySummariesByProject.Expand("Project").Expand("Project/Operators")
                       Where s.Production > 0

        Return projects.AsEnumerable.Select(Function(a) a.Project).Select(
            Function(p)
                Return New Objects.ConsolidatedProject With {
                  .Id = p.ProjectId,
                  .ProjectIdentifier = p.ProjectIdentifier,
                  .Name = p.Name,
                  .Operator = If(p.Operators.Count > 0, p.Operators.First.Name, "")
                }
            End Function).OrderBy(Function(p) p.Operator).ThenBy(Function(p) p.Name).
            Distinct.ToList
    End Function

End Class
