' Produces the water-use intensity history for one oil sands project, with a project label and a
' description of its production. Only the "project" grouping, which is also the default, fills the
' result. Any other grouping returns an empty WaterUseIntensityHistory. Inside that branch there
' are two paths. A Project parameter queries that single project directly. Otherwise the
' consolidated list is used, picking ProjectId or the list's first entry. GetODataURL returns the
' projects feed link followed by a Nothing entry.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders

    Public Class WaterUsePerOilProducedProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim dataQuery As New DataQueries
            Dim result As New WaterUseIntensityHistory

            Dim groupingParameter = parameters.GetParameter("Grouping")
            ' This default applies when Grouping is absent.
            Dim grouping = "Project"
            If groupingParameter IsNot Nothing Then grouping = groupingParameter.Value

            Select Case grouping.ToLower
                Case "project"

                    Dim projectParameter = parameters.GetParameter("Project")
                    Dim projectIdParameter = parameters.GetParameter("ProjectId")

                    ' Project takes precedence, so a ProjectId sent alongside it is ignored.
                    If projectParameter IsNot Nothing Then
                        Dim projectId = CInt(projectParameter.Value)
                        Dim projectIds = New List(Of Integer)
                        projectIds.Add(projectId)
                        Dim project = dataQuery.GetProject(projectId)

                        result.Values = dataQuery.GetProjectsWaterUseIntensity(projectIds)
                        ' Only the first operator and first phase are used. For example, operator
                        ' "Op A", project "North" and phase "Phase 1" give "Op A North (Phase 1)".
                        result.ProjectName = project.Operators.First.Name & " " & project.Name & " (" & project.Phases.First.Name & ")"
                        ' Phases whose ProductionType equals Nothing are dropped (for a String
                        ' this also drops ""), and repeats are removed. Join then turns "Mining"
                        ' and "In Situ" into "Mining and/or In Situ".
                        Dim productionTypes = (From ph In project.Phases
                                               Where Not ph.ProductionType = Nothing
                                               Select ph.ProductionType).Distinct
                        result.Production = Join(productionTypes.ToArray(), " and/or ")
                    Else

                        Dim projectList = dataQuery.GetConsolidatedProjectsWithWaterUseIntensity()
                        Dim project As Objects.ConsolidatedProject
                        Dim projectId = 0
                        ' Without ProjectId, the first consolidated project is shown, so the
                        ' list's order decides the default.
                        If projectIdParameter Is Nothing Then
                            project = projectList.First
                            projectId = project.Id
                        Else
                            projectId = CInt(parameters.GetParameter("ProjectId").Value)
                            ' First with a predicate throws when no project in the list has that
                            ' id, so only ids present in the consolidated list can be requested.
                            project = projectList.First(Function(p) p.Id = projectId)
                        End If

                        ' The detailed project object supplies the production string and the froth
                        ' treatment data, which the consolidated entry does not provide here.
                        Dim projectObject = dataQuery.GetProjectsById(projectId)

                        result.Values = dataQuery.GetWaterUseIntensityByProjectId(projectId)
                        result.ProjectName = project.Operator & " - " & project.Name
                        result.Production = projectObject.GetSingleProductionString()
                        ' FrothTreatment is only ever set to True here. Otherwise it keeps its
                        ' default value.
                        If projectObject.FrothTreatment.Count > 0 Then result.FrothTreatment = True
                    End If

            End Select
            Return result
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Dim dataQuery = New DataQueries
            ' This is a two-entry list: the projects OData URL, then Nothing.
            Return New ODataLinks With {.ODataLink = New List(Of String) From {dataQuery.GetOSProjectsODataURL(), Nothing}}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(Models.ProviderObjects.WaterUseIntensityHistory)
            End Get
        End Property

        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function

    End Class
End Namespace
