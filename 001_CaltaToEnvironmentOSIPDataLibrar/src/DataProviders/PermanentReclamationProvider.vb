' Serves permanent reclamation records sorted by year, ignoring all parameters and offering no
' OData link.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders

Namespace DataProviders
    Public Class PermanentReclamationProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data = New DataQueries
            Dim recs As List(Of PermanentReclamation) = data.GetPermanentReclamation()

            ' Order By sorts ascending by Year into a new list. LINQ ordering is stable, so
            ' records that share a year keep the order in which the query returned them.
            Return (From pr In recs Order By pr.Year).ToList()
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries

            Return Nothing
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                ' Matches the list GetData returns after sorting.
                Return GetType(List(Of PermanentReclamation))
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
