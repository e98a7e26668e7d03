' Returns enforcement actions, either for one accountable party or for the whole oil sands area.
' GetData picks the query from the PartyName parameter, and Type declares a list of
' EnforcementAction; no OData link is provided.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders

Namespace DataProviders
    Public Class PartyEnforcementsProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data = New DataQueries
            Dim partyName = parameters.GetParameter("PartyName")

            ' A missing parameter or a null or empty value falls back to the area-wide list; a
            ' value made only of spaces is not empty and is passed to the party query as is.
            If Not partyName Is Nothing AndAlso Not String.IsNullOrEmpty(partyName.Value) Then
                Return data.GetEnforcementsByAccountableParty(partyName.Value)
            Else
                Return data.GetOilSandsAreaEnforcements()
            End If

        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries

            Return Nothing
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of EnforcementAction))
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
