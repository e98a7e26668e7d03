' Builds a year-ordered greenhouse-gas history for one project from its yearly summaries, filing
' each year's total under the breakdown fields or the single SGRRTotal field.
Imports System.Data.Linq.SqlClient
Imports System.Linq.Dynamic
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports Microsoft.Data.OData

Partial Public Class DataQueries

    Public Function GetEmissionHistoryByProjectId(ByVal projectId As Integer) As List(Of GHGEmissionHistory)
        Dim r As List(Of GHGEmissionHistory)
        Dim context As New OilSands_Entities(_OilSandsProjectsService)
        Dim history As New List(Of GHGEmissionHistory)

        ' ToList runs the service query once, before the loop.
        For Each d In (From ys In context.YearlySummariesByProject Where ys.ProjectID = projectId Select ys.Year, ys.TotalGHGEmissions, ys.GHGFromElectricity, ys.GHGFromProduction).ToList
            Dim h As New GHGEmissionHistory With {.Year = d.Year}
            ' If either detail figure is present, the year counts as broken down; otherwise only
            ' the total is kept.
            If d.GHGFromProduction.HasValue Or d.GHGFromElectricity.HasValue Then
                h.SGERProduction = d.GHGFromProduction
                h.SGERElectricity = d.GHGFromElectricity
                h.SGERTotal = d.TotalGHGEmissions
            Else
                h.SGRRTotal = d.TotalGHGEmissions
            End If
            history.Add(h)
        Next
        ' The sort happens here because the query sets no order.
        r = history.OrderBy(Function(d) d.Year).ToList
        Return r
    End Function

End Class
