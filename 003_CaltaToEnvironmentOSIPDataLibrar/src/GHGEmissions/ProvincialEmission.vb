' Holds one province's greenhouse-gas figures for one year, as filled by EmissionsManager; each
' gas and the total are empty when missing or non-numeric.
Namespace GHGEmissions
Public Class ProvincialEmission

    Public Property Year As Integer

    Public Property Province As String

    Public Property ProvinceAbbreviation As String

    Public Property NumberOfFacilities As Integer

    Public Property CarbonDioxide As Decimal?

    Public Property Methane As Decimal?

    Public Property NitrousOxide As Decimal?

    Public Property Hydrofluorocarbons As Decimal?

    Public Property Perfluorocarbons As Decimal?

    Public Property SulfurHexafluoride As Decimal?

    Public Property Total As Decimal?

End Class
End Namespace
