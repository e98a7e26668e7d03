' Defines what a data provider offers for a parameter list: untyped data, OData links, and a
' validity check that passes an error message back by reference.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace DataProviders
    Public Interface IDataProvider
        Function GetData(ByVal parameters As List(Of Parameter)) As Object
        Function GetODataURL(ByVal parameters As List(Of Parameter)) As ProviderObjects.ODataLinks
        Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean
        ReadOnly Property Type() As Object
    End Interface
End Namespace
