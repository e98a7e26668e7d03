' Builds a land reclamation summary for one project and returns it as JSON. The project's phases
' are loaded once: the first phase supplies the project name, website, operators and industry
' type, and every phase with a distinct "Land Project Name" link adds one row of disturbed,
' reclaimed and cleared areas plus security fund data. A project-level "Reclamation Security Fund
' Grouping" link, when present, decides which fund is read and which project names are listed with
' it. Any error outside the per-row handlers ends the build early, and whatever was filled in so
' far is still returned.
Option Strict Off

Imports System.Web.Mvc
Imports ixdelia.osip.data
Imports ixdelia.osip.data.OilSandsApi

Namespace areas.moduledata.controllers
    Public Class LandReclamationController
        Inherits System.Web.Mvc.Controller

        Public Function GetMostRecentReclamationData(ByVal id As Integer) As JsonResult
            Dim projectData As New LandReclamationProject
            Dim lndRecData As New LandReclamationData

            Try
                Dim pDataClass As New ProjectsData
                Dim phases As IEnumerable(Of Phase) = pDataClass.GetPhasesByProjectIdentifier(id)
                Dim projCtrl As New ProjectsController
                Dim projectType As String = String.Empty

                ' With no phases this is Nothing, so the next line throws and the outer handler
                ' returns an empty project object.
                Dim firstphase As Phase = phases.FirstOrDefault
                Dim groupProjectList As String = String.Empty

                projectData.Name = firstphase.Project.Name
                projectData.Website = firstphase.Project.Operators.First.Website
                ' Operator names are de-duplicated and joined with ", ", while the website comes
                ' from the first operator only.
                projectData.OperatorName = Join(firstphase.Project.Operators.Select(Function(o) o.Name).Distinct.ToArray(), ", ")

                projectData.ProjectSpecificURL = firstphase.Project.Website
                projectData.Values = New List(Of LandReclamationValue)

                ' A nonzero count means the project shares a security fund with other projects;
                ' zero means each land project uses its own fund.
                Dim siblingCount As Integer = firstphase.Project.DataLinks.Where(Function(dl) dl.LinkType.Equals("Reclamation Security Fund Grouping")).Count
                Dim siblingGroup As String = String.Empty

                If siblingCount > 0 Then
                    siblingGroup = firstphase.Project.DataLinks.Where(Function(dl) dl.LinkType.Equals("Reclamation Security Fund Grouping")).Select(Function(dl) dl.ReferenceValue).First
                    ' Only the first grouping link is used, both for the fund key and for the
                    ' DataLinkId that finds the sibling projects.
                    Dim groupId As Integer = firstphase.Project.DataLinks.Where(Function(dl) dl.LinkType.Equals("Reclamation Security Fund Grouping")).Select(Function(dl) dl.DataLinkId).First
                    Dim groupProjects As IEnumerable(Of Project) = pDataClass.GetProjectsWithSameGroup(groupId)

                    ' Builds a readable list, so projects A, B and C give "A, B and C", two give
                    ' "A and B", and one gives "A".
                    Dim projectCounter As Integer = 1
                    For Each gp As Project In groupProjects
                        If projectCounter = 1 Then
                            groupProjectList = gp.Name
                        ElseIf projectCounter = groupProjects.Count Then
                            groupProjectList = groupProjectList & " and " & gp.Name
                        Else
                            groupProjectList = groupProjectList & ", " & gp.Name
                        End If
                        projectCounter = projectCounter + 1
                    Next
                Else
                    groupProjectList = projectData.Name
                End If

                projectType = firstphase.IndustryType.ToLower
                ' Matching is on the lowercased type, so "In-Situ" and "IN SITU" both set the
                ' flag.
                If projectType.Contains("in situ") Or projectType.Contains("in-situ") Then
                    projectData.IsInSitu = True
                End If

                Dim landProjectIds As New List(Of String)
                For Each ph As Phase In phases
                    If ph.DataLinks.Where(Function(dl) dl.LinkType.Equals("Land Project Name")).Count > 0 Then
                        Dim landProjectId As String = ph.DataLinks.Where(Function(dl) dl.LinkType.Equals("Land Project Name")).Select(Function(dl) dl.ReferenceValue).First

                        ' Phases that share a land project id add only one row, the one for the
                        ' first such phase.
                        If Not landProjectIds.Contains(landProjectId) Then
                            landProjectIds.Add(landProjectId)

                            Dim lndRecValue As New LandReclamationValue
                            Try
                                Dim lndRecSummary As LandReclamation.ReclamationSummary = lndRecData.GetMostRecentReclamationSummaryByPhase(ph)
                                lndRecValue.Name = lndRecSummary.ProjectName
                                If lndRecSummary.DisturbedMinePlant.HasValue Then
                                    ' Disturbed is the sum of whichever of DisturbedMinePlant,
                                    ' ReadyForReclamation and SoilsPlaced have values; for example
                                    ' 10 and 2 with no soils placed give 12.
                                    lndRecValue.Disturbed = Convert.ToDouble(lndRecSummary.DisturbedMinePlant.GetValueOrDefault)
                                End If
                                If lndRecSummary.ReadyForReclamation.HasValue Then
                                    lndRecValue.Disturbed = lndRecValue.Disturbed + Convert.ToDouble(lndRecSummary.ReadyForReclamation.GetValueOrDefault)
                                End If
                                If lndRecSummary.SoilsPlaced.HasValue Then
                                    lndRecValue.Disturbed = lndRecValue.Disturbed + Convert.ToDouble(lndRecSummary.SoilsPlaced.GetValueOrDefault)
                                End If
                                If lndRecSummary.PermanentRecTerrestrial.HasValue Then
                                    ' Reclaimed likewise sums permanent terrestrial, permanent
                                    ' wetlands and aquatics, and temporary terrestrial.
                                    lndRecValue.Reclaimed = Convert.ToDouble(lndRecSummary.PermanentRecTerrestrial)
                                End If
                                If lndRecSummary.PermanentRecWetlandsAquatics.HasValue Then
                                    lndRecValue.Reclaimed = lndRecValue.Reclaimed + Convert.ToDouble(lndRecSummary.PermanentRecWetlandsAquatics.GetValueOrDefault)
                                End If
                                If lndRecSummary.TemporaryRecTerrestrial.HasValue Then
                                    lndRecValue.Reclaimed = lndRecValue.Reclaimed + Convert.ToDouble(lndRecSummary.TemporaryRecTerrestrial.GetValueOrDefault)
                                End If
                                If lndRecSummary.Cleared.HasValue Then
                                    lndRecValue.Cleared = Convert.ToDouble(lndRecSummary.Cleared.GetValueOrDefault)
                                End If
                                lndRecValue.Year = lndRecSummary.ReportYear

                            Catch ex As Exception
                                ' If the summary can't be read, the row keeps the phase name with
                                ' empty figures and no year.
                                lndRecValue.Name = ph.Name
                                lndRecValue.Disturbed = Nothing
                                lndRecValue.Reclaimed = Nothing
                                lndRecValue.Cleared = Nothing
                            End Try

                            Try
                                ' look for security fund group first (to support a grouping of projects)
                                If siblingCount = 0 Then
                                    ' Without a grouping, the land project id itself is the fund
                                    ' key, and this is reset on each row.
                                    siblingGroup = landProjectId
                                End If
                                Dim secWithheldData As LandReclamation.CumulativeSecurityFundContribution = lndRecData.GetLatestProjectSecurityFundContribution(siblingGroup)

                                lndRecValue.SecurityWithheld = Convert.ToDouble(secWithheldData.Value)
                                lndRecValue.SecurityWithheldYear = secWithheldData.Year
                                lndRecValue.SecurityFundGroupProjects = groupProjectList

                                If lndRecValue.SecurityWithheld.HasValue Then
                                    ' Stored in millions to two decimals, so 12,345,678 becomes
                                    ' 12.35.
                                    lndRecValue.SecurityWithheld = Math.Round(lndRecValue.SecurityWithheld.Value / 1000000, 2)
                                End If
                            Catch ex As Exception
                                ' A failed fund lookup blanks only the withheld amount, and the
                                ' row is still added below.
                                lndRecValue.SecurityWithheld = Nothing
                            End Try

                            projectData.Values.Add(lndRecValue)
                        End If
                    End If
                Next

            Catch ex As Exception

            End Try

            ' Always returns the object without setting an error status, even when the outer
            ' handler caught a failure.
            Return Json(projectData, JsonRequestBehavior.AllowGet)
        End Function

    End Class
End Namespace
