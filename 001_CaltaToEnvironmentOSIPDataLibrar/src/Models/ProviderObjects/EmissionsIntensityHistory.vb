' Carries one project's emission intensity series with its name, id, product and froth treatment
' flag, and the projects it reports in common with.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
Public Class EmissionsIntensityHistory
    Public Property Intensities As List(Of Data.Objects.EmissionIntensity)

    Public Property ProjectName As String

    Public Property CommonReportingProjects As List(Of Project)

    Public Property Produces As String

    Public Property ProjectId As String

    Public Property FrothTreatment As Boolean
End Class
End Namespace
