' Provides the list of projects reporting greenhouse gas data for a project filter. GetData
' ignores its parameters and wraps the query result in a GHGProjectFilter. No OData link is
' offered, and every parameter list is accepted.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class GHGProjectFilterProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data As New DataQueries
            Dim filter = New GHGProjectFilter

            filter.Projects = data.GetProjectsReportingGHG()

            Return filter
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries

            ' Callers receive Nothing rather than a link list, unlike the land and air quality
            ' providers, so they must handle a null result.
            Return Nothing
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(GHGProjectFilter)
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
