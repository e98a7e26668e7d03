' Builds per-year totals of land reclamation areas from the data service. Each method opens its
' own entity context over the shared _LandReclamationService, applies a filter as part of the
' service query, and loads the matching rows into memory. It then groups those rows by ReportYear
' and sums each area field into one summary object per year. The two methods share no state and
' can be called in any order.
Imports System.Data.Services.Client
Imports System.Linq.Dynamic

Partial Public Class DataQueries
#Region "Yearly Reclamation Summary"
    Public Function GetYearlyLandRecSummary() As List(Of Objects.YearlyReclamationSummary)


        Dim datacontext = New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' Only rows with TotalFootprint above zero are kept. After ToList, the grouping and sums
        ' run in memory, so two 2010 rows with TotalFootprint 5 and 7 give one 2010 entry of 12.
        ' No sort is applied, so years come out in the order they first appear.
        Dim summary = datacontext.ReclamationSummaries _
            .Where(Function(rs) rs.TotalFootprint > 0) _
            .ToList() _
            .GroupBy(Function(rs) rs.ReportYear) _
            .[Select](Function(s) New Objects.YearlyReclamationSummary() With { _
                     .ReportYear = s.Key, _
                     .EPEAFootprint = s.Sum(Function(rs) rs.EPEAFootprint), _
                     .MineFootprint = s.Sum(Function(rs) rs.MineFootprint), _
                     .PlantFootprint = s.Sum(Function(rs) rs.PlantFootprint), _
                     .TotalFootprint = s.Sum(Function(rs) rs.TotalFootprint), _
                     .Cleared = s.Sum(Function(rs) rs.Cleared), _
                     .DisturbedMinePlant = s.Sum(Function(rs) rs.DisturbedMinePlant), _
                     .ReadyForReclamation = s.Sum(Function(rs) rs.ReadyForReclamation), _
                     .SoilsPlaced = s.Sum(Function(rs) rs.SoilsPlaced), _
                     .PermanentRecTerrestrial = s.Sum(Function(rs) rs.PermanentRecTerrestrial), _
                     .PermanentRecWetlandsAquatics = s.Sum(Function(rs) rs.PermanentRecWetlandsAquatics), _
                     .TemporaryRecTerrestrial = s.Sum(Function(rs) rs.TemporaryRecTerrestrial), _
                     .Certified = s.Sum(Function(rs) rs.Certified) _
            }).ToList()

        ' If no row passes the filter, the list is empty.
        Return summary
    End Function
    Public Function GetYearlyHistoricalLandRecSummary() As List(Of Objects.YearlyHistoricalReclamationSummary)


        Dim datacontext = New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' Keeps years from 1987 on, with no footprint filter, so rows whose values are all zero
        ' still form groups.
        Dim summary = datacontext.HistoricalReclamationSummaries _
            .Where(Function(rs) rs.ReportYear >= 1987) _
            .ToList() _
            .GroupBy(Function(rs) rs.ReportYear) _
            .[Select](Function(s) New Objects.YearlyHistoricalReclamationSummary() With { _
                     .ReportYear = s.Key, _
                     .Disturbed = s.Sum(Function(rs) rs.Disturbed), _
                     .Reclaimed = s.Sum(Function(rs) rs.Reclaimed), _
                     .Certified = s.Sum(Function(rs) rs.Certified) _
            }).ToList()

        Return summary
    End Function
#End Region
End Class
