' Assembles a yearly water-use history for one project, a chosen group of projects, or an
' industry-wide aggregate. GetData reads either a single "ProjectId" parameter or repeated
' "Project" parameters and picks the matching query. It then takes the operator name from the
' first record and sorts the records by year. GetODataURL points at the oil sands projects feed,
' and validation accepts any input.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports OS = CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace DataProviders

    Public Class OperatorWaterUseHistoryProvider
        Implements IDataProvider

        Function GetData(ByVal parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries
            Dim projectData = New OperatorWaterUseHistory()

            Dim projectParameters = parameters.GetParameters("Project")
            Dim projectParameter = parameters.GetParameter("ProjectId")

            ' When neither parameter form is present, the result is the all-projects aggregate,
            ' the same as ProjectId -1, but ProjectId is left unset.
            If projectParameters.Count = 0 And projectParameter Is Nothing Then
                projectData.WaterUseHistory = q.GetWaterUseByIndustryType("All", "All Projects")
            Else
                ' A "ProjectId" parameter takes precedence over any "Project" parameters. Its
                ' value must convert with CInt, or the call throws.
                If projectParameter IsNot Nothing Then
                    Dim projectId = CInt(parameters.GetParameter("ProjectId").Value)
                    projectData.ProjectId = CStr(projectId)
                    ' Negative ids are codes for aggregate series rather than real projects. For
                    ' example, -2 queries industry type "Mines" labelled "All Mines". Any other id
                    ' reads that single project's history.
                    Select Case projectId
                        Case -1
                            projectData.WaterUseHistory = q.GetWaterUseByIndustryType("All", "All Projects")
                        Case -2
                            projectData.WaterUseHistory = q.GetWaterUseByIndustryType("Mines", "All Mines")
                        Case -3
                            projectData.WaterUseHistory = q.GetWaterUseByIndustryType("InSitu", "All In-Situ")
                        Case -4
                            projectData.WaterUseHistory = q.GetWaterUseByIndustryType("IntegratedInSitu", "All Integrated In-Situ")
                        Case Else
                            projectData.WaterUseHistory = q.GetProjectWaterUseByProjectId(projectId)
                    End Select
                Else
                    Dim projects = projectParameters.Select(Function(f) CInt(f.Value)).ToList()
                    If projects.Count = 1 Then
                        ' A single project is first resolved through GetProject. The returned
                        ' record's ProjectId, not the raw parameter, is then used for both the
                        ' query and the result.
                        Dim singleProject = q.GetProject(projects.First)
                        projectData.WaterUseHistory = q.GetProjectWaterUseByProjectId(singleProject.ProjectId)
                        projectData.ProjectId = CStr(singleProject.ProjectId)
                    Else
                        If projects.Count > 0 Then
                            projectData.WaterUseHistory = q.GetProjectsWaterUse(projects)
                        End If
                    End If
                End If
            End If

            ' The operator name is read from the first record before sorting. With several
            ' projects, it reflects whichever record the query returned first.
            If projectData.WaterUseHistory.Count > 0 Then
                projectData.OperatorName = projectData.WaterUseHistory.First.Operator
                projectData.WaterUseHistory = projectData.WaterUseHistory.OrderBy(Function(h) h.Year).ToList()
            End If
            Return projectData

        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim q = New Data.DataQueries()
            ' The link list holds two entries: the projects feed URL, followed by Nothing.
            Return New ODataLinks() With {.ODataLink = {q.GetOSProjectsODataURL(), Nothing}.ToList()}
        End Function

        Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(OperatorWaterUseHistory)
            End Get
        End Property

    End Class
End Namespace
