Imports System.Web.Mvc
Imports System.Collections.Generic
Imports ixdelia.osip.data
Namespace lightboxcontrollers
Public Class ProjectsLBController
    Inherits System.Web.Mvc.Controller

    Function GetEnforcements(ByVal companyName As String, ByVal cssPage As String) As ActionResult

        Dim enforcementService As New EnforcementsData()

        Dim enforcements = enforcementService.GetEnforcements(companyName)

        ' Copies each data-layer enforcement into the view's own item type. A source field that is
        ' null is not assigned, so that field keeps the view type's default.
        Dim enfList As List(Of EnforcementItems.Enforcement) = New List(Of EnforcementItems.Enforcement)
        For Each enf As data.Enforcements.Enforcement In enforcements
            Dim e = New EnforcementItems.Enforcement
            ' The nullable date and penalty are unwrapped only when they hold a value.
            If enf.StatusDate.HasValue Then
                e.StatusDate = enf.StatusDate.Value
            End If
            If enf.PenaltyAmount.HasValue Then
                e.PenaltyAmount = enf.PenaltyAmount.Value
            End If
            If enf.Legislation IsNot Nothing Then
                e.Legislation = enf.Legislation
            End If
            If enf.Summary IsNot Nothing Then
                e.Summary = enf.Summary
            End If
            enfList.Add(e)
        Next

        Dim enfItems = New EnforcementItems()
        enfItems.Enforcements = enfList
        ' The CSS page travels on the model here, not in ViewData as in the other actions.
        enfItems.CssPage = cssPage
        Return View(enfItems)

    End Function


    Function GetTotalProduction(ByVal cssPage As String) As ActionResult

        ViewData("cssPage") = cssPage

        ' Creates the other controller directly and calls it as a plain method. It runs outside
        ' the MVC pipeline, so that instance has no request context.
        Dim ctrlProjects = New ixdelia.osip.lightboxserver.areas.moduledata.controllers.ProjectsController()
        Dim results = ctrlProjects.GetTotalProductionAllProjects()

        ' Scales to millions with two decimals. For example, 1,234,567,890 becomes 1234.57.
        ViewData("mineProduction") = Math.Round(results.MineProduction / 1000000, 2)
        ' Divides by the configured m3ToBarrelsConversion before scaling: with a factor of 2,
        ' 4,000,000 becomes 2.00. Decimal.Parse uses the current culture, and the setting is read
        ' again on every request.
        ViewData("mineProductionM") = Math.Round((results.MineProduction / Decimal.Parse(System.Configuration.ConfigurationManager.AppSettings("m3ToBarrelsConversion").ToString())) / 1000000, 2)
        ' Mining and in-situ figures each carry their own year, because the two can differ.
        ViewData("mineYear") = results.Year

        ViewData("inSituProduction") = Math.Round(results.InSituProduction / 1000000, 2)
        ViewData("inSituProductionM") = Math.Round((results.InSituProduction / Decimal.Parse(System.Configuration.ConfigurationManager.AppSettings("m3ToBarrelsConversion").ToString())) / 1000000, 2)
        ViewData("inSituYear") = results.InSituYear

        Return View()
    End Function

End Class
End Namespace
