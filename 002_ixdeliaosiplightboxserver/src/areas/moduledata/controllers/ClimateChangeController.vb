' Serves oil sands project and greenhouse-gas data as JSON to GET requests, reading projects,
' phases and yearly emission summaries through ProjectsData. GetProjects and GetEmissionsProjects
' reduce active projects to one ProjectType per project id. They class each project by
' industry-type keywords and merge its cogeneration and integrated-upgrader flags. The three
' emissions-info actions build GHGEmissionsInfo objects, the two intensity ones through
' CreateGHGEmissionsInfo. Both kinds share IsCogenerated and GetEmissionsReportingStatus, which
' classify free text by case-insensitive substring tests, and most steps catch their own
' exceptions so one bad field leaves a default instead of failing the request.
Imports System.Web.Mvc
Imports ixdelia.osip.data
Imports ixdelia.osip.data.OilSandsApi

Namespace areas.moduledata.controllers
    ''' <summary>
    ''' Each action creates its own ProjectsData, so the controller keeps no state between requests.
    ''' </summary>
    Public Class ClimateChangeController
        Inherits System.Web.Mvc.Controller

        ''' <summary>
        ''' Walks every phase of every project, so a project with several phases is visited several
        ''' times; the dictionary keyed by ProjectId collapses those visits into one entry, and only
        ''' active projects are ever added.
        ''' </summary>
        Function GetProjects() As JsonResult
            Dim listOfProjects As IEnumerable(Of OilSandsApi.Project) = New ProjectsData().GetProjects()

            Dim listOfProjectsWithGHGData As Dictionary(Of Integer, ProjectType) = New Dictionary(Of Integer, ProjectType)()
            For Each _project In listOfProjects
                For Each phase In _project.Phases
                    'Determine facility type
                    Dim facilityType As String = String.Empty
                    Dim isCogenerated As Boolean = False
                    Dim activeProject As Boolean = False
                    Dim integratedUpgrader As Boolean = False
                    Dim industryType As String = String.Empty
                    ' Operator names are joined with a comma and a space, so operators A and B
                    ' give "A, B"; the value comes from the project, so every phase yields the
                    ' same name.
                    Dim companyName As String = Join(_project.Operators.Select(Function(o) o.Name).ToArray(), ", ")

                    Try
                        ' Cogeneration is judged per phase here; any failure reading the phase
                        ' counts as not cogenerated.
                        isCogenerated = Me.IsCogenerated(phase.AdvancedTechnology)
                    Catch
                        isCogenerated = False
                    End Try

                    Try
                        activeProject = _project.Status = "Active"
                    Catch
                        activeProject = False
                    End Try

                    If Not integratedUpgrader Then
                        ' Taken straight from the phase, but an industry type containing
                        ' "upgrader" clears it below, so a standalone upgrader is not also marked
                        ' as integrated.
                        integratedUpgrader = phase.IsIntegratedUpgrader
                    End If

                    If activeProject Then
                        Try
                            ' Keywords are tested in order and the first match wins, so an
                            ' industry type of "Mine and Upgrader" becomes Mine. A phase with no
                            ' industry type makes ToLower throw, and the catch leaves the facility
                            ' type empty.
                            industryType = phase.IndustryType.ToLower
                            If industryType.Contains("mine") Then
                                facilityType = "Mine"
                            ElseIf industryType.Contains("upgrader") Then
                                facilityType = "Upgrader"
                                integratedUpgrader = False
                            ElseIf industryType.Contains("in situ") Or industryType.Contains("in-situ") Then
                                facilityType = "InSitu"
                            Else
                                facilityType = String.Empty
                            End If

                        Catch
                            industryType = String.Empty
                            facilityType = String.Empty
                        End Try

                        ' The first active phase of a project fixes ProjType and CompanyName;
                        ' later phases never change them.
                        If Not listOfProjectsWithGHGData.ContainsKey(_project.ProjectId) Then
                            listOfProjectsWithGHGData.Add(_project.ProjectId, New ProjectType With {
                                .ProjectId = _project.ProjectId,
                                .ProjType = facilityType,
                                .CompanyName = companyName,
                                .IsActive = activeProject,
                                .IsIU = integratedUpgrader,
                                .IsCogen = isCogenerated
                            })
                        Else
                            ' Later phases can only turn flags on: each flag is overwritten only
                            ' while it is still False, so once any phase is cogenerated or an
                            ' integrated upgrader the project stays so.
                            If activeProject Or integratedUpgrader Or isCogenerated Then
                                Dim projType As ProjectType = listOfProjectsWithGHGData(_project.ProjectId)
                                If Not projType.IsActive Then
                                    projType.IsActive = activeProject
                                End If
                                If Not projType.IsIU Then
                                    projType.IsIU = integratedUpgrader
                                End If
                                If Not projType.IsCogen Then
                                    projType.IsCogen = isCogenerated
                                End If
                                ' Writing the entry back keeps the dictionary current even if
                                ' ProjectType is a structure, where projType would be a copy.
                                listOfProjectsWithGHGData(_project.ProjectId) = projType
                            End If
                        End If
                    End If
                Next
            Next

            ' Only the merged ProjectType values are serialized; AllowGet is needed for MVC to
            ' return JSON to a GET request.
            Dim result As JsonResult = Json(listOfProjectsWithGHGData.Values, JsonRequestBehavior.AllowGet)
            Return result
        End Function

        ''' <summary>
        ''' Same classification as GetProjects, but decided once per project by pooling all its
        ''' phases instead of phase by phase; the dictionary merge only matters if the data source
        ''' returns a project id more than once.
        ''' </summary>
        Function GetEmissionsProjects() As JsonResult

            Dim listOfProjects As IEnumerable(Of OilSandsApi.Project) = New ProjectsData().GetEmissionsProjects()

            Dim listOfProjectsWithGHGData As Dictionary(Of Integer, ProjectType) = New Dictionary(Of Integer, ProjectType)()
            For Each _project In listOfProjects
                Dim facilityType As String = String.Empty
                Dim isCogenerated As Boolean = False
                Dim activeProject As Boolean = False
                Dim integratedUpgrader As Boolean = False
                Dim industryType As String = String.Empty
                Dim companyName As String = Join(_project.Operators.Select(Function(o) o.Name).ToArray(), ", ")

                Try
                    ' Advanced-technology texts of all phases are joined with commas, so the
                    ' project counts as cogenerated if any phase mentions cogeneration.
                    isCogenerated = Me.IsCogenerated(Join((From ph In _project.Phases Select ph.AdvancedTechnology).ToArray(), ","))
                Catch
                    isCogenerated = False
                End Try

                Try
                    activeProject = _project.Status = "Active"
                Catch
                    activeProject = False
                End Try

                If Not integratedUpgrader Then
                    ' True when at least one phase is an integrated upgrader; a project with no
                    ' phases gives False.
                    integratedUpgrader = (From phase In _project.Phases Select phase.IsIntegratedUpgrader).Any(Function(isUpgrader) isUpgrader)
                End If

                If activeProject Then
                    Try
                        ' Industry types of all phases are pooled, so the mine, upgrader, in situ
                        ' priority applies across the project: phases "In Situ" and "Mine" give
                        ' "in situ,mine" and the project is a Mine. A phase without an industry
                        ' type throws in ToLower and empties the facility type for the whole
                        ' project.
                        industryType = Join((From ph In _project.Phases Select ph.IndustryType.ToLower).ToArray(), ",")
                        If industryType.Contains("mine") Then
                            facilityType = "Mine"
                        ElseIf industryType.Contains("upgrader") Then
                            facilityType = "Upgrader"
                            integratedUpgrader = False
                        ElseIf industryType.Contains("in situ") Or industryType.Contains("in-situ") Then
                            facilityType = "InSitu"
                        Else
                            facilityType = String.Empty
                        End If

                    Catch
                        industryType = String.Empty
                        facilityType = String.Empty
                    End Try

                    If Not listOfProjectsWithGHGData.ContainsKey(_project.ProjectId) Then
                        listOfProjectsWithGHGData.Add(_project.ProjectId, New ProjectType With {
                            .ProjectId = _project.ProjectId,
                            .ProjType = facilityType,
                            .CompanyName = companyName,
                            .IsActive = activeProject,
                            .IsIU = integratedUpgrader,
                            .IsCogen = isCogenerated
                        })
                    Else
                        If activeProject Or integratedUpgrader Or isCogenerated Then
                            Dim projType As ProjectType = listOfProjectsWithGHGData(_project.ProjectId)
                            If Not projType.IsActive Then
                                projType.IsActive = activeProject
                            End If
                            If Not projType.IsIU Then
                                projType.IsIU = integratedUpgrader
                            End If
                            If Not projType.IsCogen Then
                                projType.IsCogen = isCogenerated
                            End If
                            listOfProjectsWithGHGData(_project.ProjectId) = projType
                        End If
                    End If
                End If
            Next

            Dim result As JsonResult = Json(listOfProjectsWithGHGData.Values, JsonRequestBehavior.AllowGet)
            Return result
        End Function

        ''' <summary>
        ''' Builds emissions info for one project id from its phases and latest summary. Unlike
        ''' CreateGHGEmissionsInfo it needs at least one phase and one operator, because First
        ''' throws otherwise and the outer handler passes the exception on to the caller.
        ''' </summary>
        Function GetProjectEmissionsInfo(id As Integer) As JsonResult
            Dim emissionsInfo As New GHGEmissionsInfo()
            Dim projectData = New ProjectsData()
            Dim phases = projectData.GetPhases(id)

            Try
                Dim phase As OilSandsApi.Phase = phases.First()

                ' Identity fields come from the first phase only: its PhaseId, its project's first
                ' operator name and website, and the project website.
                emissionsInfo = New GHGEmissionsInfo(id, phase.PhaseId, phase.Project.Operators().First().Name, phase.Project.Operators().First().Website, phase.Project.Website)
                emissionsInfo.ProjectNames.Add(phase.Project.Name)

                Try
                    ' If no summary can be loaded, the empty handler swallows the error and the
                    ' emissions figures keep whatever defaults GHGEmissionsInfo gives them.
                    Dim summData As OilSandsApi.YearlySummaryByProject = projectData.GetLatestEmissionSummary(id)

                    emissionsInfo.DataYear = summData.Year
                    emissionsInfo.TonnesTotalGHG = summData.TotalGHGEmissions
                    emissionsInfo.TonnesGHGFromBitumenCrudeOil = summData.GHGFromProduction
                    emissionsInfo.TonnesGHGFromCoGeneration = summData.GHGFromElectricity
                    emissionsInfo.RequiredReduction = summData.TotalCompliance
                    emissionsInfo.EmissionsPerformanceCredits = summData.EPCsGenerated
                Catch ex As Exception

                End Try

                Try
                    emissionsInfo.IsCoGen = IsCogenerated(Join((From ph In phases Select ph.AdvancedTechnology).ToArray(), ","))
                Catch
                    emissionsInfo.IsCoGen = False
                End Try

                Try
                    ' Only non-null statuses are joined, so phases reporting "Reporter Only" and
                    ' "Regulated Operator" give one string that GetEmissionsReportingStatus
                    ' resolves by its first matching keyword, here RegulatedOperator.
                    Dim sgerStatus As String = Join((From ph In phases Where ph.SgerStatus IsNot Nothing Select status = ph.SgerStatus).ToArray(), ",")
                    emissionsInfo.EmissionsReportingStatus = GetEmissionsReportingStatus(sgerStatus)
                Catch
                    emissionsInfo.EmissionsReportingStatus = EmissionsFacilityType.Unknown
                End Try
            Catch ex As Exception
                Throw ex
            End Try

            Dim result As JsonResult = Json(emissionsInfo, JsonRequestBehavior.AllowGet)
            Return result
        End Function

        Function GetProjectEmissionsIntensityInfo(id As Integer) As JsonResult
            ' Loads one project together with its SGER and SGRR reference ids and maps it the same
            ' way as the all-projects action.
            Dim projectItem As OilSandsApi.Project = New ProjectsData().GetProjectSGERIDsAndSGRRIDs(id)
            Dim result As JsonResult = Json(CreateGHGEmissionsInfo(projectItem), JsonRequestBehavior.AllowGet)
            Return result
        End Function

        Function GetAllProjectEmissionsIntensityInfo() As JsonResult
            Dim projItems As List(Of OilSandsApi.Project) = New ProjectsData().GetAllProjectSGERIDsAndSGRRIDs()
            ' Each project is mapped independently, and errors after construction are swallowed
            ' inside CreateGHGEmissionsInfo, so one incomplete project still appears in the list.
            Dim listOfProjectsEmissions As List(Of GHGEmissionsInfo) = projItems.Select(Function(project) CreateGHGEmissionsInfo(project)).ToList()
            Dim result As JsonResult = Json(listOfProjectsEmissions, JsonRequestBehavior.AllowGet)
            Return result
        End Function

        ''' <summary>
        ''' Maps a project already loaded with phases, reference ids and yearly summaries into
        ''' GHGEmissionsInfo without further data calls. Everything after construction runs inside a
        ''' handler that swallows errors, so a failure part way returns the object with only the
        ''' fields set before it.
        ''' </summary>
        Private Function CreateGHGEmissionsInfo(projectItem As OilSandsApi.Project) As GHGEmissionsInfo
            Dim phases As IEnumerable(Of OilSandsApi.Phase) = projectItem.Phases
            ' In Visual Basic a string compared with Nothing equals the empty string, so null and
            ' empty production types are both dropped; distinct values are then joined, e.g.
            ' "SAGD" and "Mining" give "SAGD and/or Mining".
            Dim productionType As String = Join((From ph In phases Where ph.ProductionType <> Nothing Select pt = ph.ProductionType).Distinct().ToArray(), " and/or ")

            Dim currentProductionType As String = String.Empty

            ' Missing operators or a null website become empty strings here, so a project without
            ' operators still yields an object rather than throwing.
            Dim emissionsInfo As GHGEmissionsInfo = New GHGEmissionsInfo(projectItem.ProjectId, projectItem.ProjectIdentifier, If(projectItem.Operators.Count > 0, projectItem.Operators().First().Name, ""), If(projectItem.Operators.Count > 0, projectItem.Operators.First().Website, ""), If(projectItem.Website IsNot Nothing, projectItem.Website, ""))
            Try
                currentProductionType = productionType
                If Not emissionsInfo.ProjectNames.Contains(projectItem.Name) Then
                    emissionsInfo.ProjectNames.Add(projectItem.Name)
                End If

                ' Reference ids from all phases are added once each in first-seen order, so a
                ' reference shared by two phases appears a single time.
                For Each sgerRefId In projectItem.Phases.SelectMany(Function(ph) ph.SGERIDs)
                    If Not emissionsInfo.SGERIDs.Contains(sgerRefId.ReferenceValue) Then
                        emissionsInfo.SGERIDs.Add(sgerRefId.ReferenceValue)
                    End If
                Next

                For Each sgrRefId In projectItem.Phases.SelectMany(Function(ph) ph.SGRRIDs)
                    If Not emissionsInfo.SGRRIDs.Contains(sgrRefId.ReferenceValue) Then
                        emissionsInfo.SGRRIDs.Add(sgrRefId.ReferenceValue)
                    End If
                Next

                If phases.Count > 0 Then
                    Dim phase As OilSandsApi.Phase = phases.First()
                    ' Only the first phase's cogeneration operator is used, and only when no
                    ' display value is already set.
                    If (emissionsInfo.PowerCompanyDisplay Is Nothing) Or (emissionsInfo.PowerCompanyDisplay = "") Then
                        emissionsInfo.PowerCompanyDisplay = phase.CogenOperatorName
                    End If
                End If

                Try
                    ' Picks the most recent year that has a total emissions value, skipping years
                    ' with a null total. With none left First throws, the empty handler leaves the
                    ' figures unset, and ProductionType stays empty too because it is only
                    ' assigned here.
                    Dim summData As OilSandsApi.YearlySummaryByProject = (From s In projectItem.YearlySummaries Where s.TotalGHGEmissions IsNot Nothing Order By s.Year Descending).First()
                    emissionsInfo.DataYear = summData.Year
                    emissionsInfo.TonnesTotalGHG = summData.TotalGHGEmissions
                    emissionsInfo.TonnesGHGFromBitumenCrudeOil = summData.GHGFromProduction
                    emissionsInfo.TonnesGHGFromCoGeneration = summData.GHGFromElectricity
                    emissionsInfo.RequiredReduction = summData.TotalCompliance
                    emissionsInfo.EmissionsPerformanceCredits = summData.EPCsGenerated
                    emissionsInfo.EmissionsIntensityTonnesPerBarrel = summData.Emissionsintensity
                    emissionsInfo.ProductionType = currentProductionType
                Catch
                End Try

                Try
                    emissionsInfo.IsCoGen = IsCogenerated(Join((From ph In phases Select ph.AdvancedTechnology).ToArray(), ","))
                Catch
                    emissionsInfo.IsCoGen = False
                End Try

                Try
                    Dim sgerStatus As String = Join((From ph In phases Where ph.SgerStatus IsNot Nothing Select status = ph.SgerStatus).ToArray(), ",")
                    emissionsInfo.EmissionsReportingStatus = GetEmissionsReportingStatus(sgerStatus)
                Catch
                    emissionsInfo.EmissionsReportingStatus = EmissionsFacilityType.Unknown
                End Try
            Catch ex As Exception
            End Try

            Return emissionsInfo
        End Function

        ''' <summary>
        ''' Case-insensitive substring test, so "Cogeneration unit" or "CO-GEN" give True. A null
        ''' description makes ToLower throw, which is caught and reported as False, so callers can
        ''' pass raw phase fields.
        ''' </summary>
        Public Function IsCogenerated(advancedTechnologyDescription As String) As Boolean
            Dim result As Boolean = False
            Try
                advancedTechnologyDescription = advancedTechnologyDescription.ToLower
                If advancedTechnologyDescription.Contains("cogen") Or advancedTechnologyDescription.Contains("co-gen") Then
                    result = True
                Else
                    result = False
                End If
            Catch
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Maps free SGER status text to an EmissionsFacilityType by keyword. Checks run in fixed
        ''' order and the first hit wins: regulated or operator beats reporter, which beats not
        ''' operating, which beats the not-reporting group.
        ''' </summary>
        Public Function GetEmissionsReportingStatus(sgerStatus As String) As EmissionsFacilityType
            ' Unknown is kept for non-empty text that matches no keyword; null or empty input
            ' instead ends as NotReporting, because Visual Basic treats Nothing and an empty
            ' string as equal in the test below.
            Dim result As EmissionsFacilityType = EmissionsFacilityType.Unknown
            'Mapping Logic
            'SGER Status:   OSIP Facility Type:
            'Unknown or blank or null or something else
            'Not_Reporting, Facility ID, Pre_Production Facility, Under_Construction, Not_Reporting
            'Regulated Operator, "Regulated Operator- , Facility ID, EPC Project" or something that contains "Regulated" or "Operator"
            'Reporter only "Reporter Only,
            'Facility ID" or something that contains "Reporter"
            'Not Operating, Facility ID only Not Operating

            If (sgerStatus <> Nothing) Then

                ' Lower-casing once makes every keyword test below case-insensitive.
                sgerStatus = sgerStatus.ToLower()

                ' "Regulated Operator- , Facility ID, EPC Project" matches here, while "Not
                ' Operating" does not, since "operating" lacks the substring "operator".
                If (sgerStatus.Contains("regulated") Or sgerStatus.Contains("operator")) Then
                    result = EmissionsFacilityType.RegulatedOperator
                ElseIf (sgerStatus.Contains("reporter")) Then
                    result = EmissionsFacilityType.Reporter
                ElseIf (sgerStatus.Contains("not operating")) Then
                    result = EmissionsFacilityType.NotOperating
                ElseIf (sgerStatus.Contains("not_reporting") Or sgerStatus.Contains("not reporting") Or sgerStatus.Contains("pre_production") Or sgerStatus.Contains("pre-production") Or sgerStatus.Contains("pre production") Or sgerStatus.Contains("under_construction") Or sgerStatus.Contains("under construction")) Then
                    ' Underscore and space spellings are both accepted, plus a hyphen for
                    ' pre-production, so "Under_Construction" and "under construction" both land
                    ' here.
                    result = EmissionsFacilityType.NotReporting
                End If
            Else
                result = EmissionsFacilityType.NotReporting
            End If
            Return result
        End Function
    End Class
End Namespace
