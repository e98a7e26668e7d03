' Reads oil sands projects, their phases, operators, yearly summaries and water licences from an
' OData service through WCF Data Services client queries. Each function builds a new
' OilSands_Entities context on the shared _OilSandsProjectsService endpoint. It uses Expand to
' fetch related navigation properties in the same request, then filters by project id, project
' status or phase industry type. The licence functions flatten projects, phases and licences into
' ProjectWaterLicenseLink rows, one row per distinct licence of each project.
Imports System.Data.Services.Client
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Partial Public Class DataQueries


#Region "Queries: Oil Sands Projects"
#Region "Projects"

    Function GetProject(projectKey As Integer) As Project
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Returns Nothing when no project has this id. Its callers name it from its operators and phases.
        Return (From p In ctx.Projects.Expand("Operators").Expand("Phases")
                Where p.ProjectId = projectKey).FirstOrDefault
    End Function


    ''' <summary>
    ''' Differs from GetProject only by also expanding FrothTreatment. It also returns Nothing when
    ''' the id matches no project.
    ''' </summary>
    Function GetProjectsById(projectId As Integer) As Project
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        Return (From p In ctx.Projects.Expand("Operators").Expand("FrothTreatment").Expand("Phases")
                Where p.ProjectId = projectId).FirstOrDefault
    End Function
    Function GetOperatorList() As List(Of String)
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' ToList runs the query before SelectMany, so the flattening and Distinct happen in memory
        ' on the loaded projects. Distinct compares the name strings, so an operator of two
        ' projects appears once.
        Dim opList = (From p In ctx.Projects.Expand("Operators")).ToList.SelectMany(Function(s) s.Operators).Select(Function(o) o.Name).Distinct.ToList

        Return opList
    End Function

#End Region

#Region "YearlyProjectSummaries"
    Function GetProjectSummaries(projectKey As Integer) As List(Of YearlySummaryByProject)
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Gives an empty list, not Nothing, when the project has no yearly summaries.
        Return (From s In ctx.YearlySummariesByProject
                Where s.ProjectId = projectKey).ToList
    End Function

    Function GetProjectWithSummaries(projectKey As Integer) As Project
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Unlike GetProject, First throws InvalidOperationException when no project has this id.
        Return (From p In ctx.Projects.Expand("YearlySummaries")
                Where p.ProjectId = projectKey).ToList.First
    End Function


    Function GetMineProjectsWithSummaries() As List(Of Project)
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Phases are queried rather than projects, so a project appears once for each matching
        ' phase. A mine project with two such phases is therefore listed twice.
        ' "Project/YearlySummaries" loads the summaries of each phase's project. A phase matches
        ' if either condition holds.
        Dim phases = (From ph In ctx.Phases.Expand("Project").Expand("Project/YearlySummaries")
            Where (ph.IndustryType = "Oil Sands Mine" Or
                   ph.ProductionType = "Synthetic Crude Oil"))

        Return (From p In phases
                Select p.Project).ToList
    End Function

    ''' <summary>
    ''' Repeats a project for each of its "In Situ" phases, as the mine query does.
    ''' </summary>
    Function GetInSituProjectsWithSummaries() As List(Of Project)
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        Dim phases = (From ph In ctx.Phases.Expand("Project").Expand("Project/YearlySummaries")
            Where ph.IndustryType = "In Situ")

        Return (From p In phases
                Select p.Project).ToList
    End Function

    Function GetAllProjectsWithSummaries() As List(Of Project)
        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Returns every project, whatever its status or phases.
        Return (From p In ctx.Projects.Expand("YearlySummaries")).ToList

    End Function

    Function GetAllProjectsWaterLicenses() As List(Of ProjectWaterLicenseLink)
        Dim results As New List(Of ProjectWaterLicenseLink)

        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' The expand paths load operators, phases and each phase's licences up front, so the loops
        ' below read navigation properties without further requests.
        Dim projectsWithNavs = (From p In ctx.Projects.Expand("Operators").Expand("Phases").Expand("Phases/WaterActLicenses")).ToList
        For Each project In projectsWithNavs
            ' Distinct drops repeats of the same licence object when it is listed under several
            ' phases of one project.
            For Each license In project.Phases.SelectMany(Function(s) s.WaterActLicenses).Distinct
                ' Includes and IndustryType come from the first phase only. A licensed project
                ' without operators gets an empty operator name. Phases.First cannot fail
                ' here, since a licence implies a phase.
                results.Add(New ProjectWaterLicenseLink With {
                            .ProjectName = project.Name,
                            .Includes = project.Phases.First.Name,
                            .IndustryType = project.Phases.First.IndustryType,
                            .Operator = If(project.Operators.Count > 0, project.Operators.First.Name, ""),
                            .Status = project.Status,
                            .LicenseNumber = license.ReferenceValue,
                            .Link = license.ReferenceUrl,
                            .ProjectKey = project.ProjectId
                            })
            Next
        Next
        ' A project with no licences adds no rows. A project with three distinct licences adds
        ' three rows that share its name, status and first phase.
        Return results
    End Function

    Function GetActiveAndApprovedProjectsWaterLicenses() As List(Of ProjectWaterLicenseLink)
        Dim results As New List(Of ProjectWaterLicenseLink)

        Dim ctx As New OilSands_Entities(_OilSandsProjectsService)
        ' Filters on the service side to the exact status strings "Active" or "Approved". Rows are
        ' then built exactly as in GetAllProjectsWaterLicenses.
        Dim projectsWithNavs = (From p In ctx.Projects.Expand("Operators").Expand("Phases").Expand("Phases/WaterActLicenses")
                                Where p.Status = "Active" Or
                                    p.Status = "Approved").ToList

        For Each project In projectsWithNavs
            For Each license In project.Phases.SelectMany(Function(s) s.WaterActLicenses).Distinct
                ' As in GetAllProjectsWaterLicenses, Includes and IndustryType come from the first
                ' phase, and a project without operators gets an empty operator name.
                results.Add(New ProjectWaterLicenseLink With {
                            .ProjectName = project.Name,
                            .Includes = project.Phases.First.Name,
                            .IndustryType = project.Phases.First.IndustryType,
                            .Operator = If(project.Operators.Count > 0, project.Operators.First.Name, ""),
                            .Status = project.Status,
                            .LicenseNumber = license.ReferenceValue,
                            .Link = license.ReferenceUrl,
                            .ProjectKey = project.ProjectId
                            })
            Next
        Next

        Return results
    End Function
#End Region

#End Region





End Class
