' Builds per-year land reclamation totals from the land reclamation data service, as part of
' DataQueries. Each function opens a new LandReclamationEntities context over the shared
' _LandReclamationService and pulls every summary row into memory. It then groups the rows by
' ReportYear and sums each measure within the group. One function covers the full category set;
' the other covers the historical disturbed, reclaimed and certified figures.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi.Enums
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.SpecGas
Imports System.Data.Services.Client
Imports System.Linq.Expressions
Imports System.Data.Objects
Imports System.Data.Objects.SqlClient
Imports CaltaTo.Environment.OSIP.DataLibrary.ExtensionMethods
Imports System.Text.RegularExpressions
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.LandReclamation
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Enums

Partial Public Class DataQueries

#Region "Land Reclamation"

#Region "Summaries"

    ''' <summary>
    ''' Returns one YearlyReclamationSummary per distinct ReportYear. Years come out in the order
    ''' they first appear in the fetched rows, not sorted, and an empty source gives an empty list.
    ''' </summary>
    Public Function GetReclamationSummariesByCategoryAndYear() As IEnumerable(Of YearlyReclamationSummary)

        ' AsEnumerable makes the grouping and summing run in memory after all ReclamationSummaries
        ' rows are fetched, not in the service query. For example, two 2010 rows with Cleared 5
        ' and 7 yield a single 2010 summary with Cleared 12.
        Dim summaries As List(Of YearlyReclamationSummary) = _
            (From rs As ReclamationSummary In New LandReclamation.LandReclamationEntities(_LandReclamationService).ReclamationSummaries.AsEnumerable _
             Group rs By rs.ReportYear Into Yearly = Group _
             Select New YearlyReclamationSummary With { _
                .ReportYear = ReportYear, _
                .EPEAFootprint = Yearly.Sum(Function(rs) rs.EPEAFootprint), _
                .MineFootprint = Yearly.Sum(Function(rs) rs.MineFootprint), _
                .PlantFootprint = Yearly.Sum(Function(rs) rs.PlantFootprint), _
                .TotalFootprint = Yearly.Sum(Function(rs) rs.TotalFootprint), _
                .Cleared = Yearly.Sum(Function(rs) rs.Cleared), _
                .DisturbedMinePlant = Yearly.Sum(Function(rs) rs.DisturbedMinePlant), _
                .ReadyForReclamation = Yearly.Sum(Function(rs) rs.ReadyForReclamation), _
                .SoilsPlaced = Yearly.Sum(Function(rs) rs.SoilsPlaced), _
                .PermanentRecTerrestrial = Yearly.Sum(Function(rs) rs.PermanentRecTerrestrial), _
                .PermanentRecWetlandsAquatics = Yearly.Sum(Function(rs) rs.PermanentRecWetlandsAquatics), _
                .TemporaryRecTerrestrial = Yearly.Sum(Function(rs) rs.TemporaryRecTerrestrial), _
                .Certified = Yearly.Sum(Function(rs) rs.Certified) _
            }).ToList

        ' ToList above has already run the query, so callers get a materialized list rather than a
        ' deferred query.
        Return summaries

    End Function

    ''' <summary>
    ''' Uses the same in-memory grouping as the function above, over HistoricalReclamationSummaries
    ''' with only three summed measures.
    ''' </summary>
    Public Function GetHistoricalReclamationSummariesByCategoryAndYear() As IEnumerable(Of YearlyHistoricalReclamationSummary)

        ' Only Disturbed, Reclaimed and Certified are carried into each yearly result; any other
        ' column on the historical rows is not totalled.
        Dim summaries As List(Of YearlyHistoricalReclamationSummary) = _
            (From rs As HistoricalReclamationSummary In New LandReclamation.LandReclamationEntities(_LandReclamationService).HistoricalReclamationSummaries.AsEnumerable _
             Group rs By rs.ReportYear Into Yearly = Group _
             Select New YearlyHistoricalReclamationSummary With { _
                .ReportYear = ReportYear, _
                .Disturbed = Yearly.Sum(Function(rs) rs.Disturbed), _
                .Reclaimed = Yearly.Sum(Function(rs) rs.Reclaimed), _
                .Certified = Yearly.Sum(Function(rs) rs.Certified) _
            }).ToList

        Return summaries

    End Function

#End Region

#End Region

End Class
