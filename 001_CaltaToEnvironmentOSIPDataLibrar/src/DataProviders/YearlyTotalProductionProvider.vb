' Returns yearly oil sands production totals for all projects combined, under the fixed label
' "Total Oil Sands Production". It also returns the names of projects that have froth treatment.
' GetData and validation both ignore the parameters, and GetODataURL points at the oil sands
' projects feed.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports OS = CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace DataProviders

    Public Class YearlyTotalProductionProvider
        Implements IDataProvider

        Function GetData(ByVal parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries
            Dim mineData = New YearlyProductionTotals()
            mineData.ProjectName = "Total Oil Sands Production"
            mineData.ProductionData = q.GetYearlyTotalProduction()
            mineData.FrothTreatmentProjectNames = q.GetProjectWithFrothTreatment()
            Return mineData
        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim q = New Data.DataQueries()
            ' This is the same two-entry link list as the other project-based providers: the
            ' projects feed URL, then Nothing.
            Return New ODataLinks() With {.ODataLink = {q.GetOSProjectsODataURL(), Nothing}.ToList()}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(YearlyProductionTotals)
            End Get
        End Property

        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
