' Returns SGER yearly totals straight from DataQueries, ignoring the parameters, and points
' callers at the projects OData link without validating any input.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
Public Class TotalSGERComplianceProvider : Implements IDataProvider

    Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim dataQuery As DataQueries = New DataQueries
        ' The query result is returned unchanged; Type below declares it as List(Of
        ' YearlySummary).
        Return dataQuery.GetSGERTotals()
    End Function

    Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim dataQueryClass = New DataQueries()
        Dim dataProviderObject = New ODataLinks()
        ' The list holds two entries: the projects OData URL and a Nothing second slot.
        dataProviderObject.ODataLink = New String() {
            dataQueryClass.GetOSProjectsODataURL(),
            Nothing
        }.ToList()
        Return dataProviderObject
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(List(Of YearlySummary))
        End Get
    End Property

    ''' <summary>
    ''' Accepts every parameter list and never sets errorMessage.
    ''' </summary>
    Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Return True
    End Function

End Class
End Namespace
