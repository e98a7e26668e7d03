' Serves the yearly permanent reclamation series. GetData ignores its parameters and returns the
' full list from the data queries, whose element type the Type property reports. GetODataURL
' points at the land OData feed as a two-entry list whose second entry is Nothing, and validation
' always succeeds.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.AppModels
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ViewModels
Imports OS = CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace DataProviders

    Public Class YearlyPermanentReclamationProvider
        Implements IDataProvider

        Public Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries()
            ' No query object is kept between calls; each request builds its own DataQueries.
            Return q.GetYearlyPermanentReclamation()
        End Function

        Public Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim q = New Data.DataQueries()
            Return New ODataLinks() With {.ODataLink = {q.GetLandODataURL(), Nothing}.ToList()}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(List(Of Data.Objects.YearlyPermanentReclamation))
            End Get
        End Property

        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
