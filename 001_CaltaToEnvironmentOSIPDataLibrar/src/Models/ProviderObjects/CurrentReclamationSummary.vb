' Pairs land reclamation summary records with the unit that goes with them.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation

Namespace Models.ProviderObjects

Public Class CurrentReclamationSummary
    Public Property Records As List(Of ReclamationSummary)

    Public Property Unit As LandReclamationUnits
End Class
End Namespace
