' Reads land reclamation, enforcement and oil sands production data from OData services and
' reshapes it into lists for callers. Each method builds its own data service context from one of
' the class's shared service fields, so the methods hold no state between calls and can be called
' in any order. Some filters run on the service, and others run in memory after ToList or
' AsEnumerable pulls the rows down. Production series are cut off at year limits from
' GetMineMaxYear and GetInsituMaxYear.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports System.Data.Services.Client

Partial Public Class DataQueries

#Region "Declarations"

#End Region

#Region "LandReclamations"

    Public Function GetHistoricalLandRecSummary() As List(Of LandReclamation.HistoricalReclamationSummary)
        Dim customerEntities As New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' The filter is sent to the service, so only rows from report year 1987 onward with a
        ' positive disturbed area are downloaded.
        Dim query As IQueryable(Of LandReclamation.HistoricalReclamationSummary) = customerEntities.HistoricalReclamationSummaries.Where(Function(rs) rs.ReportYear >= 1987 And rs.Disturbed > 0)

        Return query.ToList
    End Function

    Public Function GetYearlyPermanentReclamation() As List(Of YearlyPermanentReclamation)
        Dim customerEntities As New LandReclamation.LandReclamationEntities(_LandReclamationService)
        Dim reclamationSummaries As IQueryable(Of Data.LandReclamation.ReclamationSummary) = customerEntities.ReclamationSummaries
        ' ToList brings the rows into memory so the grouping below works on plain objects. Rows
        ' with negative permanently reclaimed hectares are dropped.
        Dim query = reclamationSummaries.Where(Function(rs) rs.HectaresConsideredPermantlyReclaimed >= 0).Select(Function(rs) New With {rs.HectaresConsideredPermantlyReclaimed, Key rs.AgeOfReclamation, Key rs.ReportYear}).ToList
        Dim yearlyPermanentReclamation As New List(Of YearlyPermanentReclamation)

        ' Both anonymous key fields are marked Key, so groups compare by value and rows that share
        ' age and year merge. For example, two rows of age 5 in 2010 with 10 and 15 hectares give
        ' one entry of 25.
        For Each reclamationGroup In query.GroupBy(Function(r) New With {Key r.AgeOfReclamation, Key r.ReportYear})
            Dim permanentReclamation As New YearlyPermanentReclamation() With {
                .Age = CInt(reclamationGroup.Key.AgeOfReclamation.Value),
                .Year = reclamationGroup.Key.ReportYear
                }
            ' Summing nullable values skips nulls and yields 0 rather than Nothing for an all-null
            ' group, so Value always has something to read.
            permanentReclamation.PermanentReclamation = reclamationGroup.Select(Function(rec) rec.HectaresConsideredPermantlyReclaimed).Sum.Value
            yearlyPermanentReclamation.Add(permanentReclamation)
        Next

        Return yearlyPermanentReclamation
    End Function

    Public Function GetCumulativeSecurityFundContributions() As List(Of LandReclamation.CumulativeSecurityFundContribution)
        Dim customerEntities As New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' Expand pulls the related ProjectGroup in the same request, so callers can read it
        ' without another round trip.
        Dim query As DataServiceQuery(Of LandReclamation.CumulativeSecurityFundContribution) = customerEntities.CumulativeSecurityFundContributions.Expand("ProjectGroup")
        Dim securityFundContributions As List(Of LandReclamation.CumulativeSecurityFundContribution) = query.ToList

        Return securityFundContributions
    End Function

    Public Function GetCurrentLandRecSummary() As List(Of LandReclamation.ReclamationSummary)
        Dim customerEntities As New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' The current summary is the latest report year's rows.
        Dim summaries = customerEntities.ReclamationSummaries.ToList
        ' Max throws on an empty sequence, so an empty result is returned before it is reached.
        If summaries.Count = 0 Then Return summaries
        ' For example, rows for 2019, 2020 and 2020 give lastYear 2020, and the two 2020 rows come
        ' back sorted by project name.
        Dim lastYear As Integer = summaries.Max(Function(rs) rs.ReportYear)
        Return summaries.Where(Function(rs) rs.ReportYear = lastYear).OrderBy(Function(rs) rs.ProjectName).ToList
    End Function

    Public Function GetPermanentReclamation() As List(Of PermanentReclamation)
        Dim customerEntities As New LandReclamation.LandReclamationEntities(_LandReclamationService)
        ' Rows are downloaded first, so the projection and the null-age default of 0 run in
        ' memory. Rows are returned in service order.
        Return (From rs In customerEntities.ReclamationSummaries.Where(Function(rs) rs.HectaresConsideredPermantlyReclaimed >= 0).ToList
                Select New PermanentReclamation With {
                    .Project = rs.ProjectName,
                    .Year = rs.ReportYear,
                    .Age = CInt(If(rs.AgeOfReclamation, 0)),
                    .PermanentReclamation = rs.HectaresConsideredPermantlyReclaimed}).ToList
    End Function

    Public Function GetEnforcementsByAccountableParty(party As String) As List(Of EnforcementAction)
        ' Every call downloads the full area list again and then keeps only exact, case-sensitive
        ' matches on the party name.
        Return GetOilSandsAreaEnforcements().Where(Function(e) e.AccountableParty = party).ToList
    End Function

    ''' <summary>
    ''' Enforcement actions in the oil sands municipalities, newest first.
    ''' </summary>
    Public Function GetOilSandsAreaEnforcements() As List(Of EnforcementAction)
        Dim context As New Enforcements.EnforcementsEntities(_EnforcementsService)
        Dim codes = OilSandsEMSMunicipalityCodes.ToList
        ' One string filter is built from the municipality code list for two fields and joined
        ' with OR, so an action matches on either its own or its surrounding municipality.
        Dim filter = codes.GetOrString("MunicipalityCode") & " OR " & codes.GetOrString("SurroundingMunicipalityCode")
        Dim query = context.Enforcements.Expand("Classification").Where(filter)
        ' Sorting and projection run in memory. Ordering uses StatusDate only, so rows without one
        ' sort after all dated rows, even though their Date falls back to DecisionDate, or to the
        ' default date when both are empty.
        Return (From e As Enforcements.Enforcement In query.AsEnumerable
                Order By e.StatusDate Descending
                Select New EnforcementAction With {
                    .Date = If(e.StatusDate, e.DecisionDate).GetValueOrDefault,
                    .Disposition = e.Summary,
                    .ActRegulation = e.Legislation,
                    .ClassificationType = If(e.Classification Is Nothing, Nothing, e.Classification.Type),
                    .Penalty = e.PenaltyAmount,
                    .AccountableParty = e.AccountableParty}).ToList
    End Function

    Public Function GetLandODataURL() As String
        ' Returns the reclamation service address as text.
        Dim landODataURL As String = _LandReclamationService.ToString

        Return landODataURL
    End Function

#End Region

#Region "Producers"
    Public Function GetAllMineYearlyProduction() As List(Of Objects.YearlyProduction)
        ' The mine series is capped at the year given by GetMineMaxYear.
        Dim maxYear As Integer = GetMineMaxYear()
        Dim oilSandsApi As New OilSands_Entities(_OilSandsProjectsService)
        ' AsEnumerable downloads every industry summary and filters in memory. The industry match
        ' is exact and case-sensitive, and years with zero production are left out.
        Dim yearlySummariesByIndustry As List(Of YearlySummaryByIndustryType) = oilSandsApi.YearlySummariesByIndustryType.AsEnumerable.Where(Function(s) s.IndustryType.Equals("Oil Sands Mine") And s.Production > 0).ToList
        ' The value reported is TotalMarketableOilSandsProduction, not the Production field used
        ' in the filter.
        Dim mineYearlyProduction As List(Of Objects.YearlyProduction) = yearlySummariesByIndustry.Where(Function(d) d.Year <= maxYear).Select(Function(d) New Objects.YearlyProduction() With {
                                                                                                                                                              .ProductionValue = d.TotalMarketableOilSandsProduction,
                                                                                                                                                              .Year = d.Year}).ToList()
        Return mineYearlyProduction
    End Function

    Public Function GetInSituYearlyProduction() As List(Of Objects.YearlyProduction)
        ' The in situ series uses its own cap, so it can end in a different year than the mine
        ' series.
        Dim maxYear As Integer = GetInsituMaxYear()
        Dim oilSandsApi As New OilSands_Entities(_OilSandsProjectsService)
        Dim yearlySummariesByIndustry As List(Of YearlySummaryByIndustryType) = oilSandsApi.YearlySummariesByIndustryType.AsEnumerable.Where(Function(s) s.IndustryType.Equals("In Situ") And s.Production > 0).ToList
        Dim inSituYearlyProduction As List(Of Objects.YearlyProduction) = yearlySummariesByIndustry.Where(Function(d) d.Year <= maxYear).Select(Function(d) New Objects.YearlyProduction() With {
                                                                                                                                                                .ProductionValue = d.TotalMarketableOilSandsProduction,
                                                                                                                                                                .Year = d.Year}).ToList()

        Return inSituYearlyProduction
    End Function

    Public Function GetTotalYearlyProduction() As List(Of Objects.YearlyProduction)
        Dim maxYear As Integer = GetMineMaxYear()
        Dim insituMaxYear As Integer = GetInsituMaxYear()
        ' Taking the smaller cap ends the total series at the last year both industries cover. For
        ' example, mine 2021 and in situ 2020 give 2020.
        maxYear = {maxYear, insituMaxYear}.Min
        Dim oilSandsApi As New OilSands_Entities(_OilSandsProjectsService)
        ' Unlike the per-industry queries, this filter runs on the service before the rows are
        ' downloaded.
        Dim yearlyTotalProduction As List(Of YearlySummary) = oilSandsApi.YearlySummaries.Where(Function(y) y.Production > 0).ToList
        Dim totalYearlyProduction As List(Of Objects.YearlyProduction) = yearlyTotalProduction.Where(Function(d) d.Year <= maxYear).Select(Function(d) New Objects.YearlyProduction() With {
                                                                                                                                                                                                .ProductionValue = d.TotalMarketableOilSandsProduction,
                                                                                                                                                                                                .Year = d.Year}).ToList()
        Return totalYearlyProduction
    End Function

    Public Function GetYearlyTotalProduction() As List(Of YearlyTotalProduction)
        Dim oilSandsApi As New OilSands_Entities(_OilSandsProjectsService)
        ' Ordered by year on the service, with no year cap applied.
        Dim query As List(Of YearlyTotalProduction) = oilSandsApi.YearlyTotalProduction.OrderBy(Function(y) y.Year).ToList
        Return query
    End Function

    Public Function GetProjectWithFrothTreatment() As String
        Dim api As New OilSands_Entities(_OilSandsProjectsService)
        Dim frothTreatmentMessage As String = ""
        ' Operators and froth treatment records come back in one request, limited to projects
        ' shown on the map.
        Dim projectsWithFrothTreatment As List(Of Project) = api.Projects.Expand("Operators").Expand("FrothTreatment").Where(Function(y) y.IsShownOnMap).ToList
        Dim i As Integer = 0

        For Each project As Project In projectsWithFrothTreatment
            If project.FrothTreatment.Count > 0 Then
                If i = 0 Then
                    ' The first matching project opens the sentence, and later ones are joined
                    ' with commas. A project without an operator still gets the separating space.
                    frothTreatmentMessage = "The production totals for " & If(project.Operators.Count > 0, project.Operators.First.Name, "") & " " & project.Name
                Else
                    frothTreatmentMessage = frothTreatmentMessage & ", " & If(project.Operators.Count > 0, project.Operators.First.Name, "") & " " & project.Name
                End If

                ' i counts the projects that have froth treatment, and later lines use it to
                ' choose the text. For example, two matches give "The production totals for A X, B
                ' Y are prior to the froth treatment."
                i += 1
            End If
        Next

        ' With no matching projects the method returns an empty string.
        If i > 0 Then
            frothTreatmentMessage += " are prior to the froth treatment."
        End If

        Return frothTreatmentMessage
    End Function

    Public Function CheckProjectProductionMaxYear(projectId As Integer) As Integer
        ' Passes the result of CheckProjectMaxYear through unchanged.
        Dim maxYear As Integer = CheckProjectMaxYear(projectId)

        Return maxYear
    End Function
#End Region

End Class
