' Loads the latest per-province greenhouse gas emission rows, appends a "Grand Total" row that
' sums each numeric column, and returns the list. All request parameters are ignored, and
' ValidateParameters accepts any input. No OData link is offered. Type reports the list type that
' GetData returns.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions

Namespace DataProviders
Public Class ProvincialGHGEmissionsProvider
    Implements IDataProvider

    Public Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim queries As New DataQueries

        Dim records As List(Of ProvincialEmission) = queries.GetLatestProvincialGHGEmissions()
        
        ' Built as an extra row so callers can show it with the provincial rows; the "GT"
        ' abbreviation marks it apart from real provinces.
        Dim totals = New ProvincialEmission() With {.Province = "Grand Total", .ProvinceAbbreviation = "GT"}

        ' Each column is summed separately over the provincial rows only, because the totals row
        ' is added later, e.g. 3 and 5 facilities give 8.
        totals.NumberOfFacilities = (From p As ProvincialEmission In records Select p.NumberOfFacilities).Sum()
        totals.CarbonDioxide = (From p As ProvincialEmission In records Select p.CarbonDioxide).Sum()
        totals.Methane = (From p As ProvincialEmission In records Select p.Methane).Sum()
        totals.NitrousOxide = (From p As ProvincialEmission In records Select p.NitrousOxide).Sum()
        totals.Hydrofluorocarbons = (From p As ProvincialEmission In records Select p.Hydrofluorocarbons).Sum()
        totals.Perfluorocarbons = (From p As ProvincialEmission In records Select p.Perfluorocarbons).Sum()
        totals.SulfurHexafluoride = (From p As ProvincialEmission In records Select p.SulfurHexafluoride).Sum()
        totals.Total = (From p As ProvincialEmission In records Select p.Total).Sum()
        ' The year comes from the first row, so the query must return at least one row; First
        ' throws on an empty list.
        totals.Year = records.First().Year

        ' The totals row goes at the end of the same list the query returned.
        records.Add(totals)


        Return records
    End Function

    Public Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim queries As New DataQueries
        
        Return Nothing
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(List(Of ProvincialEmission))
        End Get
    End Property

    Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Return True
    End Function
End Class
End Namespace
