Imports System.Web.Mvc
Namespace lightboxcontrollers
Public Class WaterLBController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' GET: /WaterLB/GetWaterUse?cssPage=...
    ''' </summary>
    Function GetWaterUse(ByVal cssPage As String) As ActionResult

        ' Creates the other controller directly rather than through routing, and uses only the
        ' result of its method.
        Dim ctrlProjects = New ixdelia.osip.lightboxserver.areas.moduledata.controllers.ProjectsController()
        Dim results = ctrlProjects.GetTotalWaterUse()

        ' The per-barrel averages pass through unrounded. Each is paired with its own year key,
        ' because each figure can come from a different year.
        ViewData("AverageInSituBrackishWaterPerBarrelBitumen") = results.AverageInSituBrackishWaterPerBarrelBitumen
        ViewData("AverageInSituBrackishWaterPerBarrelBitumenYear") = results.AverageInSituBrackishWaterPerBarrelBitumenYear
        ViewData("AverageInSituFreshWaterPerBarrelBitumen") = results.AverageInSituFreshWaterPerBarrelBitumen
        ViewData("AverageInSituFreshWaterPerBarrelBitumenYear") = results.AverageInSituFreshWaterPerBarrelBitumenYear
        ViewData("AverageMineFreshWaterPerBarrelCrude") = results.AverageMineFreshWaterPerBarrelCrude
        ViewData("AverageMineFreshWaterPerBarrelCrudeYear") = results.AverageMineFreshWaterPerBarrelCrudeYear
        ViewData("AverageUpgraderFreshWaterPerBarrelCrude") = results.AverageUpgraderFreshWaterPerBarrelCrude
        ViewData("AverageUpgraderFreshWaterPerBarrelCrudeYear") = results.AverageUpgraderFreshWaterPerBarrelCrudeYear

        ViewData("AverageIntegratedInSituFreshWaterPerBarrelCrude") = results.AverageIntegratedInSituFreshWaterPerBarrelCrude
        ViewData("AverageIntegratedInSituBrackishWaterPerBarrelCrude") = results.AverageIntegratedInSituBrackishWaterPerBarrelCrude
        ViewData("AverageIntegratedInSituBrackishWaterPerBarrelCrudeYear") = results.AverageIntegratedInSituBrackishWaterPerBarrelCrudeYear

        ' Totals are scaled to millions and rounded to two decimals, midpoints to even. For
        ' example, 45,678,901 becomes 45.68.
        ViewData("totalMineWater") = Math.Round(results.TotalMineWaterUse / 1000000, 2)
        ViewData("totalMineWaterYear") = results.TotalMineWaterUseYear
        ViewData("totalInSituWater") = Math.Round(results.TotalInSituWaterUse / 1000000, 2)
        ViewData("totalInSituWaterYear") = results.TotalInSituWaterUseYear
        ViewData("totalUpgraderWater") = Math.Round(results.TotalUpgraderWaterUse / 1000000, 2)
        ViewData("totalUpgraderWaterYear") = results.TotalUpgraderWaterUseYear
        ' The view reads all of these entries by key name, so renaming a key requires the same
        ' change in the view.
        ViewData("cssPage") = cssPage

        Return View()
    End Function

End Class
End Namespace
