' Builds yearly fresh-water allocation versus use figures for oil sands projects. It reads
' qualifying project phases and their water licences from the oil sands service, and annual
' diversion limits from a second OData service whose address comes from app settings. Results are
' cached server-side for three hours under a fixed key. A web failure restarts the whole pass, up
' to three attempts with growing delay.
Imports Microsoft.Data.Services.Client
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi
Imports System.Linq.Dynamic
Imports System.Linq.Expressions

Partial Public Class DataQueries

    Public Function GetYearlyWaterAllocationAndUse() As List(Of Objects.YearlyWaterAllocationAndUse)

        Dim returnList As New List(Of Objects.YearlyWaterAllocationAndUse)

        ' Any cached list is returned as is, including an empty one, so no service is queried
        ' until the entry expires.
        If _ServerCache("GetYearlyWaterAllocationAndUse") IsNot Nothing Then
            returnList = CType(_ServerCache("GetYearlyWaterAllocationAndUse"), List(Of Objects.YearlyWaterAllocationAndUse))
        Else

            Dim context = New OilSands_Entities(_OilSandsProjectsService)

            Dim uri1 As Uri = New Uri(System.Configuration.ConfigurationManager.AppSettings("WaterAllocationService"))
            Dim context2 As ODataClientCodeWaterAllocation.WaterAllocationsDataset = New ODataClientCodeWaterAllocation.WaterAllocationsDataset(uri1)

            ' The loop has two exits: Exit While after a full successful pass, or the rethrow on
            ' the third failed attempt.
            Dim wasLocked As Boolean = True
            Dim attempts As Integer = 0
            While wasLocked
                Try
                    ' A phase qualifies if either condition holds. Expand fetches the project,
                    ' operators and licences with the phases, so the later navigation needs no
                    ' extra requests.
                    Dim phases = (From phase In context.Phases.Expand("Project").Expand("Project/Operators").Expand("WaterActLicenses") Where phase.IndustryType.Equals("Oil Sands Mine") Or phase.ProductionType.Equals("Synthetic Crude Oil"))

                    Dim projects = (From ph In phases.ToList
                                    Select ID = ph.Project.ProjectId, [Key] = ph.Project.ProjectId, Name = ph.Project.Name, [Operator] = If(ph.Project.Operators.Any(), ph.Project.Operators.First.Name, ""), Includes = ph.Name, WaterActLicenses = ph.WaterActLicenses Order By Name Descending).ToList

                    ' A project can own several phases, so rows are grouped by project. Their
                    ' licences are merged, and distinct names are joined with "/".
                    For Each p In projects.GroupBy(Function(proj) proj.ID)
                        Dim waterUses = GetProjectWaterUseByProjectId(p.Key)
                        Dim waterAuths As New List(Of OilSandsApi.PhaseDataLink)
                        For Each pp In p
                            waterAuths.AddRange(pp.WaterActLicenses)
                        Next
                        waterAuths = waterAuths.Distinct.ToList

                        Dim operatorNames As String = p.Select(Function(po) po.Operator).Distinct.ConcatValues("/")
                        Dim projectNames As String = p.Select(Function(po) po.Name).Distinct.ConcatValues("/")

                        If waterUses.Count > 0 Then
                            ' The approval number is the licence reference up to its first hyphen,
                            ' with leading zeros removed. For example, "00123-05" becomes "123",
                            ' then 123.
                            Dim approvalIds As List(Of String) = waterAuths.Select(Function(l) l.ReferenceValue.Substring(0, l.ReferenceValue.IndexOf("-")).TrimStart("0"c)).Distinct.ToList
                            Dim approvalIdNumbers As List(Of Integer) = approvalIds.ConvertAll(Of Integer)(Function(str) Integer.Parse(str))
                            ' The resulting string is passed to the Dynamic LINQ Where overload
                            ' below to select diversions for these approvals.
                            Dim approvalFilter As String = approvalIdNumbers.GetOrString("ApprovalId")

                            If approvalIdNumbers.Count > 0 Then
                                Dim initialDiversions = (From a In context2.AnnualDiversions.Where(approvalFilter, Nothing) Where a.Year <= DateAndTime.Now.Year Select a.MaxAnnualDiversion, a.Year).ToList

                                ' An empty sequence yields Integer.MaxValue, which makes the loop
                                ' start after its end, so such a project adds no rows.
                                Dim startYear As Integer = initialDiversions.Select(Function(a) a.Year).DefaultIfEmpty(Integer.MaxValue).Min
                                Dim useStartYear As Integer = waterUses.Where(Function(ys) ys.FreshWaterUse.HasValue).Select(Function(ys) ys.Year).DefaultIfEmpty(Integer.MaxValue).Min

                                ' Rows start at the later of the first diversion year and the
                                ' first year with fresh-water use, and stop at last year. For
                                ' example, diversions from 2005 and use from 2008 give rows from
                                ' 2008 onward.
                                For i As Integer = If(startYear > useStartYear, startYear, useStartYear) To DateAndTime.Now.Year - 1
                                    Dim occurence As New Objects.YearlyWaterAllocationAndUse With {.Year = i}

                                    ' Sum over nullable values skips nulls and returns 0 when
                                    ' nothing matches, so .Value is safe and a missing year reads
                                    ' as zero.
                                    occurence.UseValue = waterUses.Where(Function(ys) ys.Year = i).Select(Function(ys) ys.FreshWaterUse).Sum.Value
                                    occurence.AllocatedValue = initialDiversions.Where(Function(a) a.Year = i).Select(Function(a) a.MaxAnnualDiversion).Sum.Value

                                    occurence.Project = projectNames
                                    occurence.Operator = operatorNames

                                    returnList.Add(occurence)
                                Next
                            End If
                        End If

                    Next
                Catch ex As System.Net.WebException
                    ' Partial rows are discarded so the retry rebuilds the list from scratch. The
                    ' waits are 1 s, then 2 s. After a third failure the exception propagates, and
                    ' nothing is cached.
                    returnList.Clear()
                    attempts += 1
                    If attempts >= 3 Then Throw
                    System.Threading.Thread.Sleep(1000 * attempts)
                    wasLocked = True
                    Continue While
                End Try

                Exit While
            End While

            ' Absolute expiry: the entry is dropped three hours after insertion, however often it
            ' is read.
            _ServerCache.Insert("GetYearlyWaterAllocationAndUse", returnList, Nothing, DateAndTime.Now.AddHours(3), System.Web.Caching.Cache.NoSlidingExpiration)
        End If

        Return returnList

    End Function

    ''' <summary>
    ''' Returns per-year brackish and fresh-water use for one project, for completed years only.
    ''' </summary>
    Public Function GetProjectWaterUse(projectKey As Integer) As List(Of Objects.OperatorWaterUse)

        Dim context = New OilSands_Entities(_OilSandsProjectsService)

        Dim currentYear As Integer = DateAndTime.Now.Year

        ' The operator is the project's first operator name, and the current year is excluded.
        Dim returnList As List(Of Objects.OperatorWaterUse) = (From s In context.YearlySummariesByProject Where s.Project.ProjectId = projectKey And s.Year < currentYear Select New Objects.OperatorWaterUse With {.BrackishWaterUse = s.BrackishWaterUse,
                                                                         .FreshWaterUse = s.FreshWaterUse,
                                                                         .Year = s.Year,
                                                                         .Operator = s.Project.Operators.First.Name}).ToList

        Return returnList

    End Function


End Class
