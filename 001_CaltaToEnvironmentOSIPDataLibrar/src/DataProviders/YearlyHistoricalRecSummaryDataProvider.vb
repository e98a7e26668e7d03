' Returns every yearly historical land reclamation summary, ordered by report year, and offers the
' land OData feed as its link. No parameter is read, and ValidateParameters accepts every input.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class YearlyHistoricalRecSummaryDataProvider
        Implements IDataProvider


        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim dataQuery As New DataQueries
            Dim data = dataQuery.GetYearlyHistoricalLandRecSummary()

            ' Sorted ascending by ReportYear. The materialised list matches the List(Of
            ' YearlyHistoricalReclamationSummary) that Type reports.
            Return (From d In data
                    Order By d.ReportYear
                    Select d).ToList
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Dim dataQuery = New DataQueries
            ' This returns the land feed URL followed by a Nothing entry, the same shape the other
            ' providers use.
            Return New ODataLinks With {.ODataLink = New List(Of String) From {dataQuery.GetLandODataURL(), Nothing}}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of YearlyHistoricalReclamationSummary))
            End Get
        End Property

        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
