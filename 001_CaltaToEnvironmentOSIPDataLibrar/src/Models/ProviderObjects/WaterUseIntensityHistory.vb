' Holds a project's yearly water used per barrel produced, with the project name, a production
' label and a froth treatment flag.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
Public Class WaterUseIntensityHistory

    Public Property Values As List(Of YearlyWaterUsedPerBarrelProduced)

    Public Property ProjectName As String

    Public Property Production As String


    Public Property FrothTreatment As Boolean


End Class
End Namespace
