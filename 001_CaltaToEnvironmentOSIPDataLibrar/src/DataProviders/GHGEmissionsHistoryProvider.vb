' Loads the yearly greenhouse gas emission history for one project, choosing the project from the
' request. An explicit ProjectId wins. With neither ProjectId nor Project, the first project from
' GetConsolidatedProjectsReportingToSGERSGRR is used; otherwise only the first Project value is
' used. GetODataURL returns both the oil sands projects link and the climate change link.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders

Namespace DataProviders

    Public Class GHGEmissionsHistoryProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data As New DataQueries
            Dim emissionHistory = New ProviderObjects.GHGEmissionHistorySummary
            Dim projectsParam = parameters.GetParameters("Project")
            Dim projectIdParam = parameters.GetParameter("ProjectId")
            Dim projectSetParam = parameters.GetParameter("ProjectSet")

            ' The default branch applies only when the Project list is empty and ProjectId is
            ' absent; a ProjectId sent alongside Project values goes to the second branch.
            If projectsParam.Count = 0 And projectIdParam Is Nothing Then
                ' First throws if the query returns no projects, so this branch needs at least one
                ' consolidated project.
                Dim projectId As Integer = data.GetConsolidatedProjectsReportingToSGERSGRR().First.Id

                'TEMP - This is a temporary until the decision of the OLS categories is made
                Dim projectIds = New Integer() {-1, 3, 4}
                ' IDs -1, 3 and 4 are redirected to 51. For example, a first project with Id 3
                ' yields the history and name of project 51, and ProjectId is reported as "51".
                If projectIds.Contains(projectId) Then
                    projectId = 51
                End If
                'TEMP END

                emissionHistory.YearlyValues = data.GetEmissionHistoryByProjectId(projectId)
                emissionHistory.ProjectName = data.GetClimateChangeNameByProjectId(projectId)
                emissionHistory.ProjectId = CStr(projectId)

            ElseIf Not projectIdParam Is Nothing Then
                ' CInt throws on a non-numeric ProjectId; the same redirection of -1, 3 and 4 to
                ' 51 follows.
                Dim projectId As Integer = CInt(parameters.GetParameter("ProjectId").Value)

                'TEMP - This is a temporary until the decision of the OLS categories is made
                Dim projectIds = New Integer() {-1, 3, 4}
                If projectIds.Contains(projectId) Then
                    projectId = 51
                End If
                'TEMP END

                emissionHistory.YearlyValues = data.GetEmissionHistoryByProjectId(projectId)
                emissionHistory.ProjectName = data.GetClimateChangeNameByProjectId(projectId)
                emissionHistory.ProjectId = CStr(projectId)
            Else
                ' Only the first Project value is used, through the ByProject queries rather than
                ' the ById ones, and ProjectId is left unset in this branch.
                Dim projectIds = (From f In projectsParam Select CInt(f.Value)).ToList()
                If projectIds.Count > 0 Then
                    emissionHistory.YearlyValues = data.GetEmissionHistoryByProject(projectIds.First())
                    emissionHistory.ProjectName = data.GetClimateChangeNameByProject(projectIds.First())
                End If
            End If

            Return emissionHistory
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries
            Dim odata = New ProviderObjects.ODataLinks() With { _
                    .ODataLink = New List(Of String) From {
                        data.GetOSProjectsODataURL(),
                        data.GetClimateChangeODataURL()
                     }
                }

            Return odata
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(ProviderObjects.GHGEmissionHistorySummary)
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
