' Serves oil sands project data as JSON: project lists, per-project detail with water use,
' production and land reclamation figures, status groupings, approval document links and
' enforcement classification summaries. Raw records come from ProjectsData, EnforcementsData and
' LandReclamationData. The controller then derives display values from them, such as production
' converted through the m3ToBarrelsConversion app setting, water volumes scaled by 1000, and
' approval numbers trimmed at the first hyphen. CreateProjectInfoFromProjectData builds the core
' ProjectInfo, and AddExtraDataToProjectInfo then adds production and water figures from that
' object's yearly summaries, so callers must run them in that order. No state is kept between
' requests; each action creates its own data objects.
Imports System.Web.Mvc
Imports ixdelia.osip.data.OilSandsApi
Imports ixdelia.osip.data
Imports System.Configuration

Namespace areas.moduledata.controllers
''' <summary>
''' Every action returns JSON with JsonRequestBehavior.AllowGet, so each answers an HTTP GET.
''' Actions that take an id receive it through MVC model binding from the route or query string.
''' </summary>
Public Class ProjectsController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' Returns the list from ProjectsData.GetProjects unchanged; GetProjectStatuses reads the same
    ''' list but reshapes it into status entries.
    ''' </summary>
    Function GetAllProjects() As JsonResult
        Dim data = New ProjectsData
        Dim projectData = data.GetProjects()
        Return Json(projectData, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Builds the core ProjectInfo, then sets WaterQualityValue from GetWaterUseObject, which asks
    ''' the data layer for the latest summary that has a fresh water intensity. Production and
    ''' barrel figures from AddExtraDataToProjectInfo are not added here.
    ''' </summary>
    Function GetProjectWaterInfo(id As Integer) As JsonResult
        Dim info = GetProjectInfoObject(id)
        Dim waterUseValue = GetWaterUseObject(id)
        info.WaterQualityValue = waterUseValue
        Return Json(info, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Uses the same core ProjectInfo as GetProjectWaterInfo, but takes water and production values
    ''' from the project's own YearlySummaries through AddExtraDataToProjectInfo rather than from a
    ''' separate data query.
    ''' </summary>
    Function GetProjectInfo(id As Integer) As JsonResult
        Dim info = GetProjectInfoObject(id)
        Return Json(AddExtraDataToProjectInfo(info), JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Fills CurrentProductionYear, Barrels and WaterQualityValue from info.YearlySummaries, which
    ''' CreateProjectInfoFromProjectData must have populated first. Only years before the current
    ''' calendar year count, so a current-year summary is never used. Any exception, including
    ''' finding no qualifying summary, ends the work at that point and returns info with whatever
    ''' was already set.
    ''' </summary>
    Private Function AddExtraDataToProjectInfo(ByVal info As ProjectInfo) As ProjectInfo
        Dim wU As New WaterUse
        Try
            Dim lastProductionForProject As Decimal = 0
            Dim productionYear As Integer = 0
            Dim currentYear As Integer = DateTime.Now.Year

            ' An empty summary list skips straight to the NaN check, leaving the production and
            ' water fields as CreateProjectInfoFromProjectData set them.
            If info.YearlySummaries.Count > 0 Then

                ' Picks the latest past year with positive production. With summaries for two
                ' years back (500) and last year (0), the earlier year is chosen because last year
                ' has no production. First throws when nothing qualifies; the Catch absorbs it,
                ' leaving Barrels and the water values unset.
                Dim mostRecentSummaryInfo = info.YearlySummaries.Where(Function(s) s.Year < currentYear And s.Production > 0).OrderByDescending(Function(s) s.Year).First
                lastProductionForProject = mostRecentSummaryInfo.Production
                productionYear = mostRecentSummaryInfo.Year
                info.CurrentProductionYear = productionYear
                ' Barrels is production times the decimal parsed from the m3ToBarrelsConversion
                ' app setting, rounded to two places. With a setting of 2 and production 1234.567,
                ' this gives 2469.13. A missing or non-numeric setting throws, and the Catch
                ' absorbs it.
                info.Barrels = Convert.ToDouble(Math.Round(lastProductionForProject * Decimal.Parse(ConfigurationManager.AppSettings("m3ToBarrelsConversion").ToString), 2))

                ' The water summary is picked separately from the production summary, so the water
                ' year can be later than CurrentProductionYear. A null FreshWaterUseIntensity is
                ' treated as 0 and so passes the >= 0 test; only negative intensities are
                ' excluded.
                Dim mostRecentWaterSummaryInfo = info.YearlySummaries.Where(Function(s) s.Year < currentYear And If(s.FreshWaterUseIntensity.HasValue, s.FreshWaterUseIntensity, 0) >= 0).OrderByDescending(Function(s) s.Year).First()
                If mostRecentWaterSummaryInfo IsNot Nothing Then
                    If mostRecentWaterSummaryInfo.FreshWaterUse.HasValue Then
                        ' Volumes are multiplied by 1000 and rounded to one decimal, so a stored
                        ' 1.23456 becomes 1234.6. Each value is paired with the summary's year.
                        wU.WaterUseFresh = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUse.Value * 1000, 1))
                        wU.WaterUseFreshYear = mostRecentWaterSummaryInfo.Year
                    End If
                    If mostRecentWaterSummaryInfo.FreshWaterUseIntensity.HasValue Then
                        wU.AverageMineFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                        wU.AverageMineFreshWaterPerBarrelCrudeYear = mostRecentWaterSummaryInfo.Year
                        ' The single FreshWaterUseIntensity is written to the mine, upgrader and
                        ' in-situ fields alike, each with the same year.
                        wU.AverageUpgraderFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                        wU.AverageUpgraderFreshWaterPerBarrelCrudeYear = mostRecentWaterSummaryInfo.Year
                        wU.AverageInSituFreshWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                        wU.AverageInSituFreshWaterPerBarrelBitumenYear = mostRecentWaterSummaryInfo.Year
                    End If
                    If mostRecentWaterSummaryInfo.BrackishWaterUse.HasValue Then
                        wU.WaterUseBrackish = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.BrackishWaterUse.Value * 1000, 1))
                        wU.WaterUseBrackishYear = mostRecentWaterSummaryInfo.Year
                    End If
                    If mostRecentWaterSummaryInfo.BrackishWaterUseIntensity.HasValue Then
                        wU.AverageInSituBrackishWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.BrackishWaterUseIntensity.Value, 1))
                        wU.AverageInSituBrackishWaterPerBarrelBitumenYear = mostRecentWaterSummaryInfo.Year
                    End If
                    ' WaterQualityValue is replaced only when a water summary was found; otherwise
                    ' it keeps what the ProjectInfo already held.
                    info.WaterQualityValue = wU
                End If

            End If
            ' Replaces a NaN barrel count with 0 before serialization. This runs only when nothing
            ' in the Try threw before it.
            If Double.IsNaN(info.Barrels) Then
                info.Barrels = 0
            End If
        Catch ex As Exception

        End Try
        Return info
    End Function

    ''' <summary>
    ''' Reduces each project to one ProjectStatus whose StatusGroup combines type,
    ''' integrated-upgrader flag and status. A project whose first phase is an Oil Sands Mine
    ''' flagged IsIntegratedUpgrader, with status Active, gets OilSandsMine-IU-Active; an In-Situ
    ''' project with status Applied gets InSitu-Proposed. Projects with no phases, or whose first
    ''' phase's IndustryType matches none of the three types, are left out.
    ''' </summary>
    Function GetProjectStatuses() As JsonResult
        Const OILSAND_MINE As String = "OilSandsMine"
        Const INSITU As String = "InSitu"
        Const UPGRADER As String = "Upgrader"

        Dim projectStatusCollection As New Hashtable  'To prevent any duplicate projects from being added to the list
        Dim projectData = New ProjectsData
        Dim projectStatusList = projectData.GetProjects()

        For Each currentProject As Project In projectStatusList

            Dim projectIsActive As Boolean = False
            Dim projectIsIntegratedUpgrader As Boolean = False
            Dim projectIsIntegratedInSitu As Boolean = False

            ' The type and the flags are all read from the first phase only; later phases affect
            ' only the combined IndustryType text.
            If currentProject.Phases.Count > 0 Then

                If currentProject.Status = "Active" Then
                    projectIsActive = True
                End If
                If currentProject.Phases.First().IsIntegratedUpgrader Then
                    projectIsIntegratedUpgrader = True
                End If
                If currentProject.Phases.First().IsIntegratedInSitu Then
                    projectIsIntegratedInSitu = True
                End If

                'Strip the project type out of the type (InSitu, OilSandsMine, Upgrader)
                Dim projectType As String = ""
                ' The checks run in this order, so an IndustryType containing both Oil Sands Mine
                ' and Upgrader is classed as a mine. Contains is case-sensitive, which is why both
                ' the In-Situ and In Situ spellings are tested.
                If currentProject.Phases.First().IndustryType.Contains("Oil Sands Mine") Then
                    projectType = OILSAND_MINE
                ElseIf currentProject.Phases.First().IndustryType.Contains("In-Situ") Or currentProject.Phases.First().IndustryType.Contains("In Situ") Then
                    projectType = INSITU
                ElseIf currentProject.Phases.First().IndustryType.Contains("Upgrader") Then
                    projectType = UPGRADER
                    ' A standalone upgrader never gets the -IU suffix, even if its first phase is
                    ' flagged as an integrated upgrader.
                    projectIsIntegratedUpgrader = False
                End If


                'Add the project type as the status group
                Dim projectStatusGroup As String = ""
                ' The first entry for a ProjectId wins; later projects with the same id are
                ' skipped.
                If Not projectStatusCollection.ContainsKey(currentProject.ProjectId) Then

                    ' Projects whose first phase matched no type are not stored, so a later
                    ' project with the same id can still be added.
                    If projectType <> "" Then

                        If projectIsIntegratedUpgrader Then
                            projectStatusGroup = projectType & "-IU"
                        Else
                            projectStatusGroup = projectType
                        End If

                        ' Statuses outside the listed values add no suffix, so the group is just
                        ' the type, for example Upgrader. IsActive is True only for status Active.
                        If currentProject.Status = "Active" Then
                            projectStatusGroup &= "-Active"
                        ElseIf currentProject.Status = "Approved" Then
                            projectStatusGroup &= "-Approved"
                        ElseIf currentProject.Status = "Applied" Or currentProject.Status = "Exploration" Or currentProject.Status = "Announced" Then
                            projectStatusGroup &= "-Proposed"
                            'Adding non-existent statuses just in case so they don't automatically default to inactive.
                        ElseIf currentProject.Status = "Suspended" Or currentProject.Status = "Withdrawn" Or currentProject.Status = "Denied" Or currentProject.Status = "Closed" Or currentProject.Status = "Not active" Then
                            projectStatusGroup &= "-Inactive"
                        End If

                        ' Collects distinct phase industry types in phase order, separated by
                        ' comma and space: phases In Situ, In Situ, Oil Sands Mine give In Situ,
                        ' Oil Sands Mine. The check is a substring search on the text built so
                        ' far, so a type contained inside an earlier one is also skipped.
                        ' industryTypeInt only decides whether a separator is needed.
                        Dim industryTypes As String = ""
                        Dim industryTypeInt As Int32 = 0
                        For Each projectPhase As Phase In currentProject.Phases
                            If industryTypes.IndexOf(projectPhase.IndustryType) < 0 Then
                                If industryTypeInt = 0 Then
                                    industryTypes = projectPhase.IndustryType
                                Else
                                    industryTypes &= ", " & projectPhase.IndustryType
                                End If
                                industryTypeInt = industryTypeInt + 1
                            End If
                        Next

                        ' Id is the project's ProjectIdentifier, while ApiId is its ProjectId, the
                        ' key used for duplicate detection. OperatorName is the first operator's
                        ' name, or an empty string when there are none.
                        Dim statusEntry As New ProjectStatus With {.Id = currentProject.ProjectIdentifier, .ApiId = currentProject.ProjectId, _
                                                                     .IsActive = projectIsActive, .StatusGroup = projectStatusGroup, _
                                                                     .Status = currentProject.Status, _
                                                                     .OperatorName = If(currentProject.Operators.Count > 0, currentProject.Operators.First().Name, ""), _
                                                                     .ProjectDisplayName = currentProject.Name, _
                                                                     .Latitude = currentProject.Latitude, _
                                                                     .Longitude = currentProject.Longitude,
                                                                     .IndustryType = industryTypes}
                        projectStatusCollection.Add(currentProject.ProjectId, statusEntry)

                    End If
                End If

            End If

        Next

        ' Hashtable.Values has no defined order, so the JSON array need not follow the order
        ' returned by GetProjects.
        Return Json(projectStatusCollection.Values, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Fills mine production and its year, then in-situ production and its year, on the same
    ''' TotalProduction. Each helper absorbs its own errors, so a failing section leaves its values
    ''' at 0 without affecting the other.
    ''' </summary>
    Function GetTotalProductionAllProjects() As TotalProduction
        Dim production = New TotalProduction
        production = SetMostRecentTotalMineProductionValueForAllProjects(production)
        production = SetMostRecentTotalInSituProductionValueForAllProjects(production)

        Return production
    End Function

    ''' <summary>
    ''' Builds a WaterUse from the summary that ProjectsData selects for the facility id, with the
    ''' same scaling as AddExtraDataToProjectInfo. Volumes are multiplied by 1000 and rounded to one
    ''' decimal; the intensity is rounded to one decimal and copied into the mine, upgrader and
    ''' in-situ fields. When no summary is returned, an empty WaterUse with default values comes
    ''' back.
    ''' </summary>
    Public Function GetWaterUseObject(ByVal id As Integer) As WaterUse
        Dim data = New ProjectsData()
        Dim mostRecentWaterSummaryInfo = data.GetMostRecentYearlySummaryForFacilityWithFreshWaterUseIntensityById(id)
        Dim wU As New WaterUse

        If mostRecentWaterSummaryInfo IsNot Nothing Then
            If mostRecentWaterSummaryInfo.FreshWaterUse.HasValue Then
                wU.WaterUseFresh = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUse.Value * 1000, 1))
                wU.WaterUseFreshYear = mostRecentWaterSummaryInfo.Year
            End If
            If mostRecentWaterSummaryInfo.FreshWaterUseIntensity.HasValue Then
                wU.AverageMineFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                wU.AverageMineFreshWaterPerBarrelCrudeYear = mostRecentWaterSummaryInfo.Year
                wU.AverageUpgraderFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                wU.AverageUpgraderFreshWaterPerBarrelCrudeYear = mostRecentWaterSummaryInfo.Year
                wU.AverageInSituFreshWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.FreshWaterUseIntensity.Value, 1))
                wU.AverageInSituFreshWaterPerBarrelBitumenYear = mostRecentWaterSummaryInfo.Year
            End If
            If mostRecentWaterSummaryInfo.BrackishWaterUse.HasValue Then
                wU.WaterUseBrackish = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.BrackishWaterUse.Value * 1000, 1))
                wU.WaterUseBrackishYear = mostRecentWaterSummaryInfo.Year
            End If
            If mostRecentWaterSummaryInfo.BrackishWaterUseIntensity.HasValue Then
                wU.AverageInSituBrackishWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(mostRecentWaterSummaryInfo.BrackishWaterUseIntensity.Value, 1))
                wU.AverageInSituBrackishWaterPerBarrelBitumenYear = mostRecentWaterSummaryInfo.Year
            End If
        End If

        Return wU
    End Function

    ''' <summary>
    ''' Builds the overall WaterUse from the latest mine, in-situ, integrated in-situ and upgrader
    ''' summaries. Each section reads into locals inside its own Try, so a missing summary or failed
    ''' lookup leaves that section's values at 0 and year 0 instead of failing the request. After
    ''' those sections, the total water use figures are computed from fresh reads outside any Try.
    ''' </summary>
    Public Function GetTotalWaterUse() As WaterUse
        Dim totalWaterUseValue As New WaterUse
        totalWaterUseValue.AverageInSituBrackishWaterPerBarrelBitumen = 0.0
        totalWaterUseValue.AverageInSituFreshWaterPerBarrelBitumen = 0.0
        totalWaterUseValue.AverageMineFreshWaterPerBarrelCrude = 0.0
        totalWaterUseValue.AverageUpgraderFreshWaterPerBarrelCrude = 0.0
        totalWaterUseValue.WaterUseBrackish = 0.0
        totalWaterUseValue.WaterUseFresh = 0.0

        Dim projectData = New ProjectsData

        '***Latest Mine Fwt use and intensity
        Dim fwt As Decimal = 0
        Dim fwtYear As Integer = 0
        Dim intensity As Decimal = 0
        Dim intensityYear As Integer = 0
        ' A Nothing summary throws on the first property access and is absorbed here, leaving fwt
        ' and intensity at 0.
        Try
            Dim mostRecentYearlyMineSummary = projectData.GetMostRecentYearlyMineSummary()

            If mostRecentYearlyMineSummary.FreshWaterUse.HasValue Then
                ' Fresh water use is scaled by 1000 like the per-project values, so 2.5 becomes
                ' 2500.0 after the rounding below.
                fwt = mostRecentYearlyMineSummary.FreshWaterUse.Value * 1000
                fwtYear = mostRecentYearlyMineSummary.Year
            End If
            If mostRecentYearlyMineSummary.FreshWaterUseIntensity.HasValue Then
                intensity = mostRecentYearlyMineSummary.FreshWaterUseIntensity.Value
                intensityYear = mostRecentYearlyMineSummary.Year
            End If

        Catch ex As Exception

        End Try
        ' These fields are written even when the Try failed, so they then hold 0 with year 0.
        totalWaterUseValue.WaterUseFresh = Convert.ToDouble(Math.Round(fwt, 1))
        totalWaterUseValue.WaterUseFreshYear = fwtYear
        totalWaterUseValue.AverageMineFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(intensity, 1))
        totalWaterUseValue.AverageMineFreshWaterPerBarrelCrudeYear = intensityYear


        '***In Situ
        Dim brackishWater As Decimal = 0
        Dim brackishWaterY As Integer = 0
        Dim freshWaterIntensity As Decimal = 0
        Dim freshWaterIntensityY As Integer = 0
        Dim brackishWaterIntensity As Decimal = 0
        Dim brackishWaterIntensityY As Integer = 0
        ' In-situ section: the brackish volume is scaled by 1000, while the fresh and brackish
        ' intensities are kept unscaled, each with its year.
        Try
            Dim mostRecentYearlyInSituSummary = projectData.GetMostRecentYearlyInSituSummary()
            If mostRecentYearlyInSituSummary.BrackishWaterUse.HasValue Then
                brackishWater = mostRecentYearlyInSituSummary.BrackishWaterUse.Value * 1000
                brackishWaterY = mostRecentYearlyInSituSummary.Year
            End If
            If mostRecentYearlyInSituSummary.FreshWaterUse.HasValue Then
                Dim freshWater As Decimal = mostRecentYearlyInSituSummary.FreshWaterUse.Value * 1000
                Dim freshWaterY As Integer = mostRecentYearlyInSituSummary.Year
            End If
            If mostRecentYearlyInSituSummary.FreshWaterUseIntensity.HasValue Then
                freshWaterIntensity = mostRecentYearlyInSituSummary.FreshWaterUseIntensity.Value
                freshWaterIntensityY = mostRecentYearlyInSituSummary.Year
            End If
            If mostRecentYearlyInSituSummary.BrackishWaterUseIntensity.HasValue Then
                brackishWaterIntensity = mostRecentYearlyInSituSummary.BrackishWaterUseIntensity.Value
                brackishWaterIntensityY = mostRecentYearlyInSituSummary.Year
            End If
        Catch ex As Exception

        End Try
        totalWaterUseValue.WaterUseBrackish = Convert.ToDouble(Math.Round(brackishWater, 1))
        totalWaterUseValue.WaterUseBrackishYear = brackishWaterY
        totalWaterUseValue.AverageInSituFreshWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(freshWaterIntensity, 1))
        totalWaterUseValue.AverageInSituFreshWaterPerBarrelBitumenYear = freshWaterIntensityY
        totalWaterUseValue.AverageInSituBrackishWaterPerBarrelBitumen = Convert.ToDouble(Math.Round(brackishWaterIntensity, 1))
        totalWaterUseValue.AverageInSituBrackishWaterPerBarrelBitumenYear = brackishWaterIntensityY

        '***Integrated InSitu
        Dim freshWaterIntensityIS As Decimal = 0
        Dim brackishWaterIntensityIS As Decimal = 0
        Dim brackishWaterIntensityYIS As Integer = 0
        ' Integrated in-situ intensities go into their own fields, separate from the plain in-situ
        ' ones above.
        Try
            Dim mostRecentYearlyIntegratedInSituSummary = projectData.GetMostRecentYearlyIntegratedInSituSummary()
            If mostRecentYearlyIntegratedInSituSummary.FreshWaterUseIntensity.HasValue Then
                freshWaterIntensityIS = mostRecentYearlyIntegratedInSituSummary.FreshWaterUseIntensity.Value
            End If
            If mostRecentYearlyIntegratedInSituSummary.BrackishWaterUseIntensity.HasValue Then
                brackishWaterIntensityIS = mostRecentYearlyIntegratedInSituSummary.BrackishWaterUseIntensity.Value
                brackishWaterIntensityYIS = mostRecentYearlyIntegratedInSituSummary.Year
            End If
        Catch ex As Exception

        End Try
        totalWaterUseValue.AverageIntegratedInSituFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(freshWaterIntensityIS, 1))
        totalWaterUseValue.AverageIntegratedInSituBrackishWaterPerBarrelCrude = Convert.ToDouble(Math.Round(brackishWaterIntensityIS, 1))
        totalWaterUseValue.AverageIntegratedInSituBrackishWaterPerBarrelCrudeYear = brackishWaterIntensityYIS

        '***Upgrader
        Dim fwtU As Decimal = 0
        Dim fwtUY As Integer = 0
        Dim wuIntensityU As Decimal = 0
        Dim wuIntensityUY As Integer = 0
        ' Upgrader section: the fresh volume is scaled by 1000 and the intensity kept unscaled,
        ' each with its year.
        Try
            Dim mostRecentYearlyUpgraderSummary = projectData.GetMostRecentYearlyUpgraderSummary()
            If mostRecentYearlyUpgraderSummary.FreshWaterUse.HasValue Then
                fwtU = mostRecentYearlyUpgraderSummary.FreshWaterUse.Value * 1000
                fwtUY = mostRecentYearlyUpgraderSummary.Year
            End If
            If mostRecentYearlyUpgraderSummary.FreshWaterUseIntensity.HasValue Then
                wuIntensityU = mostRecentYearlyUpgraderSummary.FreshWaterUseIntensity.Value
                wuIntensityUY = mostRecentYearlyUpgraderSummary.Year
            End If

        Catch ex As Exception

        End Try
        totalWaterUseValue.TotalUpgraderWaterUse = Convert.ToDouble(Math.Round(fwtU, 1))
        totalWaterUseValue.TotalUpgraderWaterUseYear = fwtUY
        totalWaterUseValue.AverageUpgraderFreshWaterPerBarrelCrude = Convert.ToDouble(Math.Round(wuIntensityU, 1))
        totalWaterUseValue.AverageUpgraderFreshWaterPerBarrelCrudeYear = wuIntensityUY

        ' These three reads repeat the lookups above but sit outside any Try. An exception, or a
        ' Nothing summary, here therefore reaches the caller instead of producing zeros.
        Dim yearlySummaryByMine = projectData.GetMostRecentYearlyMineSummary()
        Dim yearlySummaryByInSitu = projectData.GetMostRecentYearlyInSituSummary()
        Dim yearlySummaryByUpgrader = projectData.GetMostRecentYearlyUpgraderSummary()

        ' The totals start at 0 and are then set from the unscaled FreshWaterUse and
        ' BrackishWaterUse values, so they are not multiplied by 1000 like the fields above. The
        ' TotalUpgraderWaterUse written in the upgrader section is replaced here.
        totalWaterUseValue.TotalMineWaterUse = 0.0
        totalWaterUseValue.TotalInSituWaterUse = 0.0
        totalWaterUseValue.TotalUpgraderWaterUse = 0.0

        If yearlySummaryByMine.FreshWaterUse.HasValue Then
            totalWaterUseValue.TotalMineWaterUse = Convert.ToDouble(yearlySummaryByMine.FreshWaterUse.Value)
            totalWaterUseValue.TotalMineWaterUseYear = yearlySummaryByMine.Year
        End If

        If yearlySummaryByInSitu.FreshWaterUse.HasValue Then
            totalWaterUseValue.TotalInSituWaterUse = Convert.ToDouble(yearlySummaryByInSitu.FreshWaterUse.Value)
            totalWaterUseValue.TotalInSituWaterUseYear = yearlySummaryByInSitu.Year
        End If
        ' In-situ and upgrader totals add brackish use to fresh use: fresh 2.5 and brackish 1.25
        ' give 3.75, with the year taken from the same summary either way. If only brackish use is
        ' present, the total is brackish alone.
        If yearlySummaryByInSitu.BrackishWaterUse.HasValue Then
            totalWaterUseValue.TotalInSituWaterUse = totalWaterUseValue.TotalInSituWaterUse + Convert.ToDouble(yearlySummaryByInSitu.BrackishWaterUse.Value)
            totalWaterUseValue.TotalInSituWaterUseYear = yearlySummaryByInSitu.Year
        End If

        If yearlySummaryByUpgrader.FreshWaterUse.HasValue Then
            totalWaterUseValue.TotalUpgraderWaterUse = Convert.ToDouble(yearlySummaryByUpgrader.FreshWaterUse.Value)
            totalWaterUseValue.TotalUpgraderWaterUseYear = yearlySummaryByUpgrader.Year
        End If
        If yearlySummaryByUpgrader.BrackishWaterUse.HasValue Then
            totalWaterUseValue.TotalUpgraderWaterUse = totalWaterUseValue.TotalUpgraderWaterUse + Convert.ToDouble(yearlySummaryByUpgrader.BrackishWaterUse.Value)
            totalWaterUseValue.TotalUpgraderWaterUseYear = yearlySummaryByUpgrader.Year
        End If

        Return totalWaterUseValue
    End Function

    'Used for statistics
    Function GetEnforcementTypes(companyName As String) As JsonResult
        ' Lists the distinct classification types across a company's enforcements, in first-seen
        ' order. The ?. operator yields Nothing for an enforcement without a classification, so
        ' the list can hold one Nothing entry, which serializes as null.
        Dim enforcementData As New EnforcementsData
        Dim enforcements = enforcementData.GetEnforcements(companyName)
        Dim types As New List(Of String)
        For Each enforcement In enforcements
            Dim classificationType As String = enforcementData.GetClassification(enforcement.Key)?.Type
            If Not types.Contains(classificationType) Then
                types.Add(classificationType)
            End If
        Next
        Return Json(types, JsonRequestBehavior.AllowGet)
    End Function

    'Used for statistics
    Function GetAllEnforcementTypes() As JsonResult
        ' Produces one entry per run of consecutive enforcements with the same AccountableParty,
        ' flagging whether any enforcement in the run has a classification with a Type. The
        ' grouping depends on each party's records being adjacent: parties A, A, B, A yield three
        ' entries, two of them for A.
        Dim enforcementData As New EnforcementsData
        Dim enforcements = enforcementData.GetAllEnforcements()
        Dim enforcementClassification As Enforcements.Classification = Nothing
        Dim resultList As New List(Of Object)
        Dim companyName As String = Nothing
        Dim hasEnfPhase As Boolean = False
        For Each enforcement In enforcements
            ' A change in AccountableParty marks the end of the previous party's run.
            If Not (companyName = enforcement.AccountableParty) Then
                'Adds previous company's info to the json result list
                'Don't need to add if companyName is null since that means this is the beginning of the foreach loop.
                If companyName IsNot Nothing Then
                    resultList.Add(New With {.accountableParty = companyName, .hasClassification = hasEnfPhase})
                End If
                'Gets the info for the next company
                hasEnfPhase = False
                companyName = enforcement.AccountableParty
                enforcementClassification = enforcementData.GetClassification(enforcement.Key)
                If enforcementClassification IsNot Nothing AndAlso enforcementClassification.Type IsNot Nothing Then
                    hasEnfPhase = True
                End If
            Else
                'Means that we're still dealing with the same company
                If Not hasEnfPhase Then
                    ' Once a run has a typed classification, later lookups for that run are
                    ' skipped, since the flag can only stay True.
                    enforcementClassification = enforcementData.GetClassification(enforcement.Key)
                    If enforcementClassification IsNot Nothing AndAlso enforcementClassification.Type IsNot Nothing Then
                        hasEnfPhase = True
                    End If
                End If
            End If
        Next
        'Adds the last company's info to the json result list
        If companyName IsNot Nothing Then
            ' A run is emitted only when the next party starts, so the final run needs this step.
            ' An empty enforcement list yields an empty array.
            resultList.Add(New With {.accountableParty = companyName, .hasClassification = hasEnfPhase})
        End If

        Return Json(resultList, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Gathers seven kinds of document links for the project id, each fetched by its own
    ''' ProjectsData call and deduplicated by FullNumber, keeping the first link seen for each
    ''' number. The three phase-level lists (Water Act approvals, Water Act licences, EPEA
    ''' approvals) also drop links whose termination date has passed and shorten their numbers. The
    ''' four project-level lists (AER, FEAN, completed and in-progress EIA) keep ReferenceValue as
    ''' it is.
    ''' </summary>
    Function GetApprovalLinks(id As Integer) As JsonResult
        Dim datalist As New List(Of String)

        Dim data As New ProjectsData
        Dim epeaLinks = data.GetEPEAApprovals(id)
        Dim waLicenseLinks = data.GetWaterActLicenses(id)
        Dim waApprovalLinks = data.GetWaterActApprovals(id)
        Dim aerApplicationNumberLinks = data.GetAERApplicationNumbers(id)
        Dim feanLinks = data.GetFEANNumbers(id)
        Dim completeEIALinks = data.GetCompletedEIANumbers(id)
        Dim inProgressEIALinks = data.GetInProgressEIANumbers(id)
        ' Taken once, so every termination check in this request compares against the same
        ' instant.
        Dim currentDate = Date.Now()

        Dim links = New ApprovalLinks()

        links.WaterActApprovalLinks = New List(Of DataLink)
        For Each link As PhaseDataLink In waApprovalLinks
            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                ' TerminationDate is parsed with Date.Parse under the server culture. A link that
                ' terminates earlier than now is dropped; one with no termination date is kept.
                If Date.Compare(Date.Parse(termDate), currentDate) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                ' FullNumber is the text before the first hyphen, left-padded with zeros to eight
                ' characters, so 12345-02 becomes 00012345; 12345-02 and 12345-03 therefore
                ' collapse into one entry. ReferenceValue must contain a hyphen, since IndexOf
                ' returns -1 otherwise and Substring throws.
                Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (links.WaterActApprovalLinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                    links.WaterActApprovalLinks.Add(newLink)
                End If
            End If
        Next

        links.WaterActLicenseLinks = New List(Of DataLink)
        For Each link As PhaseDataLink In waLicenseLinks
            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                If Date.Compare(Date.Parse(termDate), currentDate) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (links.WaterActLicenseLinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                    links.WaterActLicenseLinks.Add(newLink)
                End If
            End If
        Next

        links.EPEAApprovalLink = New List(Of DataLink)
        For Each link As PhaseDataLink In epeaLinks
            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                If Date.Compare(Date.Parse(termDate), currentDate) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (links.EPEAApprovalLink.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                    links.EPEAApprovalLink.Add(newLink)
                End If
            End If
        Next

        links.AERLinks = New List(Of DataLink)
        ' Project-level links carry no termination date and use the full ReferenceValue as the
        ' number.
        For Each link As ProjectDataLink In aerApplicationNumberLinks
            Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (links.AERLinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                links.AERLinks.Add(newLink)
            End If
        Next

        links.FEANLinks = New List(Of DataLink)
        For Each link As ProjectDataLink In feanLinks
            Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (links.FEANLinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                links.FEANLinks.Add(newLink)
            End If
        Next

        links.CompleteEIALinks = New List(Of DataLink)
        For Each link As ProjectDataLink In completeEIALinks
            Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (links.CompleteEIALinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                links.CompleteEIALinks.Add(newLink)
            End If
        Next

        links.InprogressEIALinks = New List(Of DataLink)
        For Each link As ProjectDataLink In inProgressEIALinks
            Dim newLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (links.InprogressEIALinks.Exists(Function(c) c.FullNumber = newLink.FullNumber)) Then
                links.InprogressEIALinks.Add(newLink)
            End If
        Next

        Return Json(links, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Returns a ProjectInfo holding only the id, operator names and project name. The id 999999
    ''' skips the lookup and returns just the id, as does an id for which GetProject returns
    ''' Nothing.
    ''' </summary>
    Function GetProjectName(id As Integer) As JsonResult
        Dim projectData = New ProjectsData
        Dim info = New ProjectInfo(id)
        If id <> 999999 Then
            Dim proj = projectData.GetProject(id)
            Dim operatorName As String = ""

            If proj IsNot Nothing Then
                ' All operator names are joined with comma and space, with duplicates kept;
                ' CreateProjectInfoFromProjectData applies Distinct instead.
                operatorName = Join((From o In proj.Operators Select o.Name).ToArray(), ", ")
                info.OperatorName = operatorName
                info.ProjectNames.Add(proj.Name)
            End If
        End If
        Return Json(info, JsonRequestBehavior.AllowGet)
    End Function

    ''' <summary>
    ''' Mine production is the latest mine summary's TotalMarketableOilSandsProduction times the
    ''' m3ToBarrelsConversion setting, rounded to two places. A Nothing summary, a null production
    ''' (.Value throws) or a bad setting is absorbed by the Catch, leaving production 0 and year 0.
    ''' </summary>
    Private Function SetMostRecentTotalMineProductionValueForAllProjects(production As TotalProduction) As TotalProduction
        Dim prod As Decimal = 0.0
        Dim prodY As Integer = 0
        Try
            Dim projectData = New ProjectsData
            Dim mostRecentYearlyMineSummary = projectData.GetMostRecentYearlyMineSummary()
            prod = Math.Round((mostRecentYearlyMineSummary.TotalMarketableOilSandsProduction.Value * Decimal.Parse(ConfigurationManager.AppSettings("m3ToBarrelsConversion").ToString)), 2)
            prodY = mostRecentYearlyMineSummary.Year
        Catch ex As Exception

        End Try
        ' Year holds the mine year; the in-situ helper writes InSituYear, so the two can differ.
        production.MineProduction = prod
        production.Year = prodY
        Return production
    End Function
    ''' <summary>
    ''' Same calculation as the mine helper, but over the latest in-situ summary, writing
    ''' InSituProduction and InSituYear.
    ''' </summary>
    Private Function SetMostRecentTotalInSituProductionValueForAllProjects(production As TotalProduction) As TotalProduction
        Dim prod As Decimal = 0.0
        Dim prodY As Integer = 0
        Try
            Dim projectData = New ProjectsData
            Dim mostRecentYearlyInSituSummary = projectData.GetMostRecentYearlyInSituSummary()
            prod = Math.Round((mostRecentYearlyInSituSummary.TotalMarketableOilSandsProduction.Value * Decimal.Parse(ConfigurationManager.AppSettings("m3ToBarrelsConversion").ToString)), 2)
            prodY = mostRecentYearlyInSituSummary.Year
        Catch ex As Exception

        End Try
        production.InSituProduction = prod
        production.InSituYear = prodY
        Return production
    End Function


    ''' <summary>
    ''' If GetProject returns Nothing, CreateProjectInfoFromProjectData fails on its first member
    ''' access and the exception reaches the caller.
    ''' </summary>
    Private Function GetProjectInfoObject(id As Integer) As ProjectInfo
        Dim projectData = New ProjectsData
        Dim foundProject As Project = projectData.GetProject(id)
        Return CreateProjectInfoFromProjectData(foundProject)
    End Function

    'Gets a project info object based on the given project object
    Private Function GetProjectInfoObject(sourceProject As Project) As ProjectInfo
        ' Used by GetAllProjectInfoObjects, which already holds the loaded projects.
        Return CreateProjectInfoFromProjectData(sourceProject)
    End Function


    ''' <summary>
    ''' Builds the ProjectInfo for one loaded project: names, operators, types and facility ids as
    ''' joined text, plus the yearly summaries and every class of document link, with phase-level
    ''' links filtered by termination date and deduplicated by shortened number. It also adds
    ''' per-phase status sentences and land reclamation figures, including the group's security fund
    ''' contribution. The ProjectInfo constructor must create the collections this method adds to
    ''' directly.
    ''' </summary>
    Private Function CreateProjectInfoFromProjectData(sourceProject As Project) As ProjectInfo

        Dim projectData = New ProjectsData
        Dim info = New ProjectInfo(sourceProject.ProjectId)


        ' Distinct non-empty production types are joined with and/or, so phases A, A, B give A
        ' and/or B. In Visual Basic, comparing a string with Nothing treats Nothing as empty, so
        ' both null and empty types are excluded.
        Dim production As String = Join((From ph In sourceProject.Phases Where ph.ProductionType <> Nothing Select ph.ProductionType).Distinct.ToArray, " and/or ")

        ' One timestamp serves all termination-date checks below.
        Dim macroDateNow As DateTime = DateTime.Now

        info.ProjectKey = sourceProject.ProjectId
        info.ProjectNames.Add(sourceProject.Name)
        ' Operator names are deduplicated here, but Website comes from the first operator only, or
        ' is empty when there is none.
        info.OperatorName = Join((From o In sourceProject.Operators Select o.Name).Distinct.ToArray, ", ")
        info.Website = If(sourceProject.Operators.Count > 0, sourceProject.Operators.First().Website, "")
        info.ProjectSpecificURL = If(Not String.IsNullOrEmpty(sourceProject.Website), sourceProject.Website.Trim, "")
        info.Production = production
        ' Type lists every distinct phase IndustryType, for example In Situ, Upgrader;
        ' GetProjectStatuses classifies by the first phase alone.
        info.Type = Join((From ph In sourceProject.Phases Select ph.IndustryType).Distinct.ToArray, ", ")

        ' Flattens every phase's ERCBFacility links into one comma-separated list of distinct
        ' reference values.
        info.ERCBFacilityIdentifier = Join(sourceProject.Phases.SelectMany(Function(ph) ph.ERCBFacility).Select(Function(f) f.ReferenceValue).Distinct.ToArray, ", ")
        info.ProjectMessage = If(sourceProject.Message IsNot Nothing, sourceProject.Message, "")
        info.ConfidentialityExpiryDate = If((sourceProject.ConfidentialityExpiryDate).HasValue, sourceProject.ConfidentialityExpiryDate, "")

        If Not info.ProjectNames.Contains(sourceProject.Name) Then
            info.ProjectNames.Add(sourceProject.Name)
        End If
        info.SharedDataProjectNames = (From p In sourceProject.SharedReportingProjects Select p.Name).ToList()

        info.Status = sourceProject.Status

        info.YearlySummaries = sourceProject.YearlySummaries.ToList

        ' Distinct works per phase only; duplicates across phases are removed by the FullNumber
        ' check. HasNPRI becomes True as soon as any phase has an NPRI link.
        For Each link As PhaseDataLink In sourceProject.Phases.SelectMany(Function(ph) ph.NPRIs.Distinct())
            info.HasNPRI = True
            Dim npriLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (info.NPRILinks.Exists(Function(c) c.FullNumber = npriLink.FullNumber)) Then
                info.NPRILinks.Add(npriLink)
            End If
        Next

        ' Uses the same termination filter and eight-digit number format as GetApprovalLinks: a
        ' licence 678-01 becomes 00000678, and any later link that shortens to the same number is
        ' dropped.
        For Each link As PhaseDataLink In sourceProject.Phases.SelectMany(Function(ph) ph.WaterActLicenses.Distinct())

            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                If Date.Compare(Date.Parse(termDate), macroDateNow) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                Dim waLicenseLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (info.WaterActLicenseLinks.Exists(Function(c) c.FullNumber = waLicenseLink.FullNumber)) Then
                    info.WaterActLicenseLinks.Add(waLicenseLink)
                End If
            End If
        Next


        For Each link As PhaseDataLink In sourceProject.Phases.SelectMany(Function(ph) ph.WaterActApprovals.Distinct())

            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                If Date.Compare(Date.Parse(termDate), macroDateNow) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                Dim waApprovalLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (info.WaterActApprovalLinks.Exists(Function(c) c.FullNumber = waApprovalLink.FullNumber)) Then
                    info.WaterActApprovalLinks.Add(waApprovalLink)
                End If
            End If
        Next

        ' AER, FEAN and EIA links are project-level; they keep their full ReferenceValue and are
        ' deduplicated on it.
        For Each link As ProjectDataLink In sourceProject.AERLinks
            Dim aersLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (info.AERLinks.Exists(Function(c) c.FullNumber = aersLink.FullNumber)) Then
                info.AERLinks.Add(aersLink)
            End If
        Next

        For Each link As ProjectDataLink In sourceProject.FEANLinks
            Dim feanLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (info.FEANLinks.Exists(Function(c) c.FullNumber = feanLink.FullNumber)) Then
                info.FEANLinks.Add(feanLink)
            End If
        Next

        For Each link As ProjectDataLink In sourceProject.CompletedEIALinks
            Dim completeEIALink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (info.CompleteEIALinks.Exists(Function(c) c.FullNumber = completeEIALink.FullNumber)) Then
                info.CompleteEIALinks.Add(completeEIALink)
            End If
        Next

        For Each link As ProjectDataLink In sourceProject.InProgressEIALinks
            Dim inProgressEIALink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue}
            If Not (info.InprogressEIALinks.Exists(Function(c) c.FullNumber = inProgressEIALink.FullNumber)) Then
                info.InprogressEIALinks.Add(inProgressEIALink)
            End If
        Next

        ' EPEA approvals follow the same termination filter and numbering as the Water Act lists.
        For Each link As PhaseDataLink In sourceProject.Phases.SelectMany(Function(ph) ph.EPEAApprovals.Distinct())

            Dim termDateHasNotPassed = True
            If Not IsNothing(link.TerminationDate) Then
                Dim termDate = link.TerminationDate
                If Date.Compare(Date.Parse(termDate), macroDateNow) < 0 Then
                    termDateHasNotPassed = False
                End If
            End If
            If termDateHasNotPassed Then
                Dim epeaApprovalLink As New DataLink With {.DocumentLink = link.ReferenceUrl, .FullNumber = link.ReferenceValue.Substring(0, link.ReferenceValue.IndexOf("-")).PadLeft(8, "0"c)}
                If Not (info.EPEAApprovalLinks.Exists(Function(c) c.FullNumber = epeaApprovalLink.FullNumber)) Then
                    info.EPEAApprovalLinks.Add(epeaApprovalLink)
                End If
            End If

        Next

        ' Land reclamation section: phaseStatus is reused for each phase, addedprojectName tracks
        ' land project names already handled, and projectList becomes the text naming the projects
        ' that share a security fund group.
        Dim phaseStatus As String = ""
        Dim landReclData = New LandReclamationData
        Dim projectList As String = String.Empty
        Dim addedprojectName As New List(Of String)
        'The number of projects in a RSF group is used to determine if the projects should use the group link or the project link for Land Reclamation data.
        Dim count = (From dl In sourceProject.DataLinks Where dl.LinkType.Equals("Reclamation Security Fund Grouping")).Count()
        Dim groupLinkName As String = String.Empty
        'Get the group link for the project
        If count > 0 Then

            ' When several grouping links exist, only the first ReferenceValue and the first
            ' DataLinkId are used.
            Dim groupLinks = From dl In sourceProject.DataLinks Where dl.LinkType.Equals("Reclamation Security Fund Grouping") Select dl.ReferenceValue
            groupLinkName = groupLinks.First
            'Retrieves the data link id of the RSF group
            Dim groupLinkID = From dl In sourceProject.DataLinks Where dl.LinkType.Equals("Reclamation Security Fund Grouping") Select dl.DataLinkId
            'Retrieves the projects that share the same reclamation security fund group
            Dim rsfProjects = projectData.GetProjectsWithSameGroup(groupLinkID.First)
            'Begin string for RSF projectgroup
            Dim i = 1
            ' Builds a readable list: one project gives A, two give A and B, three give A, B and
            ' C. The last name is found by comparing the counter with rsfProjects.Count.
            For Each groupedProject As Project In rsfProjects
                'First project
                If i = 1 Then
                    projectList = groupedProject.Name
                    'Last project
                ElseIf i = rsfProjects.Count Then
                    projectList += " and " + groupedProject.Name
                    'Projects in between
                Else
                    projectList += ", " + groupedProject.Name
                End If
                i = i + 1
            Next

        Else
            ' Without a group link, the list is just this project's name, and the security fund
            ' lookup below uses the phase's land project name instead of a group name.
            projectList = sourceProject.Name
        End If

        ' Each phase's status text is added to PhaseStatuses once.
        For Each projectPhase In sourceProject.Phases
            'Gets the phase status string
            If projectPhase.Status = "Active" Then
                ' Active phases read as name operating since the start year, or name operating
                ' when no start year is set. Other phases use the lower-cased status, so a phase
                ' named Phase 1 with status Approved gives Phase 1 approved.
                If Not (projectPhase.PhaseStartYear Is Nothing) Then
                    phaseStatus = projectPhase.Name & " operating since " & projectPhase.PhaseStartYear & "."
                Else
                    phaseStatus = projectPhase.Name + " operating" + "."
                End If
            Else
                phaseStatus = projectPhase.Name + " " + projectPhase.Status.ToLower + "."
            End If
            If Not info.PhaseStatuses.Contains(phaseStatus) Then
                info.PhaseStatuses.Add(phaseStatus)
            End If

            ' IsInSitu is set if any phase type contains in situ or in-situ, compared in lower
            ' case, and is never reset to False.
            If projectPhase.IndustryType.ToLower.Contains("in situ") Or projectPhase.IndustryType.ToLower.Contains("in-situ") Then
                info.IsInSitu = True
            End If


            ' Only phases with a Land Project Name link produce reclamation data; the first such
            ' link's ReferenceValue names the land project.
            If (From dlink In projectPhase.DataLinks Where dlink.LinkType.Equals("Land Project Name")).Count > 0 Then


                Dim name = (From dlink In projectPhase.DataLinks Where dlink.LinkType.Equals("Land Project Name") Select dlink.ReferenceValue).First
                'We don't want to add a project that was already added
                If addedprojectName.Contains(name) Then
                    ' Phases sharing a land project name are handled once. Continue For skips only
                    ' the reclamation part, because the phase status was already recorded above.
                    Continue For
                End If

                addedprojectName.Add(name)
                'Creates and fills a LandReclamationValue object for each phase
                Dim reclamationValue As New LandReclamationValue
                ' Disturbed and Reclaimed are sums of whichever components are present: disturbed
                ' mine plant 10, ready for reclamation 5 and soils placed 2.5 give Disturbed 17.5.
                ' Reclaimed adds permanent terrestrial, permanent wetlands and aquatics, and
                ' temporary terrestrial; Cleared is copied as it is.
                Try
                    Dim latestReclamationSummaryForPhase = landReclData.GetMostRecentReclamationSummaryByPhase(projectPhase)

                    reclamationValue.Name = latestReclamationSummaryForPhase.ProjectName
                    If latestReclamationSummaryForPhase.DisturbedMinePlant IsNot Nothing Then
                        reclamationValue.Disturbed = Convert.ToDouble(latestReclamationSummaryForPhase.DisturbedMinePlant)
                    End If
                    If (latestReclamationSummaryForPhase.ReadyForReclamation IsNot Nothing) Then
                        reclamationValue.Disturbed = reclamationValue.Disturbed + Convert.ToDouble(latestReclamationSummaryForPhase.ReadyForReclamation)
                    End If
                    If (latestReclamationSummaryForPhase.SoilsPlaced IsNot Nothing) Then
                        reclamationValue.Disturbed = reclamationValue.Disturbed + Convert.ToDouble(latestReclamationSummaryForPhase.SoilsPlaced)
                    End If
                    If latestReclamationSummaryForPhase.PermanentRecTerrestrial IsNot Nothing Then
                        reclamationValue.Reclaimed = Convert.ToDouble(latestReclamationSummaryForPhase.PermanentRecTerrestrial)
                    End If
                    If (latestReclamationSummaryForPhase.PermanentRecWetlandsAquatics IsNot Nothing) Then
                        reclamationValue.Reclaimed = reclamationValue.Reclaimed + Convert.ToDouble(latestReclamationSummaryForPhase.PermanentRecWetlandsAquatics)
                    End If
                    If (latestReclamationSummaryForPhase.TemporaryRecTerrestrial IsNot Nothing) Then
                        reclamationValue.Reclaimed = reclamationValue.Reclaimed + Convert.ToDouble(latestReclamationSummaryForPhase.TemporaryRecTerrestrial)
                    End If
                    If latestReclamationSummaryForPhase.Cleared IsNot Nothing Then
                        reclamationValue.Cleared = Convert.ToDouble(latestReclamationSummaryForPhase.Cleared)
                    End If
                    reclamationValue.Year = latestReclamationSummaryForPhase.ReportYear

                    'we have to catch ANY exception that could be arised in order to properly populate the tooltip for  projects without LandReclamationData
                Catch ex As Exception
                    ' Any failure, including no summary for the phase, falls back to the phase
                    ' name with Nothing for the three areas. Year keeps whatever was set before
                    ' the failure.
                    reclamationValue.Name = projectPhase.Name
                    reclamationValue.Disturbed = Nothing
                    reclamationValue.Reclaimed = Nothing
                    reclamationValue.Cleared = Nothing
                End Try
                Try
                    ' With no grouping link, the fund is looked up by this phase's land project
                    ' name.
                    If count = 0 Then
                        groupLinkName = name
                    End If
                    ' If this lookup throws, SecurityWithheldYear and SecurityFundGroupProjects
                    ' stay unset and SecurityWithheld is cleared by the Catch.
                    Dim rsf = landReclData.GetLatestProjectSecurityFundContribution(groupLinkName)
                    reclamationValue.SecurityWithheld = rsf.Value
                    reclamationValue.SecurityWithheldYear = rsf.Year
                    reclamationValue.SecurityFundGroupProjects = projectList
                    If (reclamationValue.SecurityWithheld IsNot Nothing) Then
                        ' The contribution is shown in millions, rounded to two places, so
                        ' 12,345,678 becomes 12.35.
                        reclamationValue.SecurityWithheld = Math.Round(reclamationValue.SecurityWithheld.Value / 1000000, 2)
                    End If
                Catch ex As Exception
                    reclamationValue.SecurityWithheld = Nothing
                End Try
                ' Each new land project name replaces LandReclamationValue, so when phases name
                ' several land projects, the last one processed is the one returned.
                info.LandReclamationValue = reclamationValue
            End If
        Next

        Return info
    End Function


    ''' <summary>
    ''' Loads every project through GetAllProjects, a different call from the GetProjects used
    ''' elsewhere. It then builds each ProjectInfo and adds production and water data in that order,
    ''' matching GetProjectInfo but without reloading each project by id.
    ''' </summary>
    Public Function GetAllProjectInfoObjects() As JsonResult

        Dim projectData = New ProjectsData
        Dim projectsList = projectData.GetAllProjects()
        Dim projectInfoList As List(Of ProjectInfo) = projectsList.Select(Function(proj) AddExtraDataToProjectInfo(GetProjectInfoObject(proj))).ToList()

        Return Json(projectInfoList, JsonRequestBehavior.AllowGet)
    End Function


End Class


End Namespace
