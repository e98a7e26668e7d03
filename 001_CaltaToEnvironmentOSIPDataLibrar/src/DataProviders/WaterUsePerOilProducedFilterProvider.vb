' Prepares the filter state for the water-use-per-oil-produced view: the grouping, the selected
' project ids, and the full list of oil sands projects to choose from. The Grouping parameter is
' optional and unknown values are ignored. ValidateParameters accepts every input, so GetData's
' defaults cover anything missing.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class WaterUsePerOilProducedFilterProvider
        Implements IDataProvider


        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim dataQuery As New DataQueries
            Dim result As New WaterUsePerOilProducedFilter
            ' These defaults stand when Grouping is absent or unrecognised.
            result.Grouping = "All"
            result.SelectedProjects = New List(Of Integer)

            Dim groupParameter = parameters.GetParameter("Grouping")
            If groupParameter IsNot Nothing Then
                Select Case groupParameter.Value.ToLower
                    ' The caller's casing is kept, so "InSitu" is stored as given, not
                    ' lower-cased.
                    Case "all", "insitu", "mines"
                        result.Grouping = groupParameter.Value
                    ' This branch leaves Grouping at "All" and records the choice only through
                    ' SelectedProjects.
                    Case "project"
                        Dim projectParameters = parameters.GetParameters("Project")
                        If projectParameters.Count > 0 Then
                            ' Each Project value goes through CInt, so "12" and "40" become [12,
                            ' 40]. A non-numeric value throws.
                            result.SelectedProjects = projectParameters.Select(Function(p) CInt(p.Value)).ToList
                        End If
                End Select
            End If

            ' The full project list is loaded whatever grouping was requested.
            result.Projects = dataQuery.GetOilSandProjects()

            Return result
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Return Nothing
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(Models.ProviderObjects.WaterUsePerOilProducedFilter)
            End Get
        End Property

        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
