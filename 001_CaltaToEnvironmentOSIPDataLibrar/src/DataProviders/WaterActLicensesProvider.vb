' Returns water licence links for active and approved projects from DataQueries, ignoring the
' parameters, and offers no OData link.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
Public Class WaterActLicensesProvider : Implements IDataProvider

    Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim dataQuery As DataQueries = New DataQueries
        ' Returned as queried; Type declares the shape as List(Of ProjectWaterLicenseLink).
        Return dataQuery.GetActiveAndApprovedProjectsWaterLicenses()
    End Function

    Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        ' Unlike the other providers, this returns Nothing rather than an ODataLinks object, so
        ' callers must handle a missing link set.
        Return Nothing
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(List(Of ProjectWaterLicenseLink))
        End Get
    End Property

    Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        ' Always True; errorMessage is left untouched.
        Return True
    End Function

End Class
End Namespace
