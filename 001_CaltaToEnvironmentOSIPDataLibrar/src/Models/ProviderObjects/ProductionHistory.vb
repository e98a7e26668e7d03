' Holds a project's yearly production data with its product, name and id, plus a froth treatment
' flag and the froth treatment project names as one string.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace Models.ProviderObjects
Public Class ProductionHistory
    Public Property ProductionData As List(Of Data.Objects.YearlyProduction)

    Public Property Product As String

    Public Property ProjectName As String
    Public Property ProjectId As String

    Public Property FrothTreatment As Boolean

    Public Property FrothTreatmentProjectNames As String
End Class
End Namespace
