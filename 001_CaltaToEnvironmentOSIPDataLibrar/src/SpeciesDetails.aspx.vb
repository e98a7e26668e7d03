''' <summary>
''' Code-behind for a view page typed to the species-at-risk model.
''' </summary>
Public Class _SpeciesDetails
    Inherits System.Web.Mvc.ViewPage(Of Models.SpeciesAtRiskViewModel)

End Class
