' Returns per-pollutant greenhouse gas emissions for one project. GetData takes the project from
' ProjectId or, when it is absent, from the first consolidated project reporting GHG. It then
' either reads that project's emissions directly or substitutes project 20's emissions under fixed
' company and project names. No OData link is provided, and all parameters are accepted.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace DataProviders

    Public Class ProjectGHGPollutantEmissionProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data As New DataQueries
            Dim emissions = New List(Of ProjectEmission)

            Dim projectIdParam = parameters.GetParameter("ProjectId")

            Dim projectId = 0
            If projectIdParam Is Nothing Then
                'TEMP this should be removed after the temp fix is in place for GHG reporting
                projectId = data.GetConsolidatedProjectsReportingGHG().First.Id
            Else
                ' CInt throws when ProjectId is not numeric.
                projectId = CInt(projectIdParam.Value)
            End If

            'TEMP - This is a temporary until the decision of the OLS categories is made
            Dim projectIds = New Integer() {-1, 20, 40, 41}
            ' IDs -1, 20, 40 and 41 all map to project 20's rows. For example, ProjectId 41
            ' returns project 20's emissions, each relabelled with the same fixed names, so the
            ' results for those four IDs are identical.
            If projectIds.Contains(projectId) Then
                emissions = data.GetPollutantEmissionsByProjectId(20)
                For Each emission In emissions
                    emission.CompanyName = "Syncrude"
                    emission.ProjectName = "Mildred Lake and Aurora"
                Next
            Else
                'TEMP END
                emissions = data.GetPollutantEmissionsByProjectId(projectId)
            End If

            Return emissions
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries

            Return Nothing
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of ProjectEmission))
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class

End Namespace
