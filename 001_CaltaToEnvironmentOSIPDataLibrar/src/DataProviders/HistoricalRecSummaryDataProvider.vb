' Returns the historical land reclamation summary straight from the query, with no parameters,
' unit conversion or filtering, unlike the current summary provider, which can convert units. Type
' names the list of HistoricalReclamationSummary records it yields. GetODataURL points at the land
' OData source, with an empty second slot.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace DataProviders
    Public Class HistoricalRecSummaryDataProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data = New DataQueries
            ' The query result is returned as is, so its order is whatever
            ' GetHistoricalLandRecSummary produces.
            Dim recSummary = data.GetHistoricalLandRecSummary()

            Return recSummary
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of LandReclamation.HistoricalReclamationSummary))
            End Get
        End Property

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries
            Dim odata = New ProviderObjects.ODataLinks() With { _
                    .ODataLink = New List(Of String) From {
                        data.GetLandODataURL(),
                        Nothing
                    }
                }

            Return odata
        End Function

        ''' <summary>
        ''' Accepts any input and leaves errorMessage unchanged.
        ''' </summary>
        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
