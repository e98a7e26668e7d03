' Pairs a list of yearly reclamation summary records with a single land reclamation unit value.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace Models.ProviderObjects
Public Class YearlyCurrentReclamationSummary
    Public Property Records As List(Of YearlyReclamationSummary)
    Public Property Unit As LandReclamationUnits

End Class
End Namespace
