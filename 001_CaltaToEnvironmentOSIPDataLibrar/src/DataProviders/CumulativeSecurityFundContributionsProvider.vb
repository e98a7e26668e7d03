' Supplies cumulative security fund contribution records through the shared IDataProvider
' contract. GetData ignores its parameters and returns the query result directly. Type names the
' list type callers should expect, and GetODataURL points at the land OData source.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace DataProviders
    Public Class CumulativeSecurityFundContributionsProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data = New DataQueries
            Return data.GetCumulativeSecurityFundContributions()
        End Function
        ''' <summary>
        ''' Returns a two-slot link list: the land OData URL first, and an empty second slot.
        ''' </summary>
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
        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of LandReclamation.CumulativeSecurityFundContribution))
            End Get
        End Property

        ''' <summary>
        ''' Accepts any parameter list and never sets errorMessage.
        ''' </summary>
        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
