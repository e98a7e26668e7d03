Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

''' <summary>
''' Groups yearly total production rows for one product and project, with a froth treatment flag and
''' related project names.
''' </summary>
Public Class YearlyProductionTotals

    Public Property ProductionData As List(Of YearlyTotalProduction)
    Public Property Product As String
    Public Property ProjectName As String
    Public Property ProjectId As String
    Public Property FrothTreatment() As Boolean
    Public Property FrothTreatmentProjectNames() As String

End Class
