' Reads land reclamation summaries and security fund contributions from an OData service
' configured in app settings, opening a fresh context for every query so nothing is tracked across
' calls.
Imports System.Configuration
Imports system.Data.Services.Client

Imports ixdelia.osip.data.LandReclamation
Imports ixdelia.osip.data.OilSandsApi

''' <summary>
''' Land Reclamation Data
''' </summary>
Public Class LandReclamationData
    Inherits OSIPData

#Region " core methods "
    Private Function GetContext() As LandReclamationEntities
        ' A missing setting yields Nothing, and the Uri constructor then throws.
        Dim uriString As String = ConfigurationManager.AppSettings("landReclamationDataService")
        Return New LandReclamationEntities(New Uri(uriString))
    End Function
#End Region

#Region " OSIP Administrator Panel Data Retrieval "

    Public Function GetMostRecentReclamationSummaryByPhase(phase As Phase) As ReclamationSummary
        ' First throws if the phase has no "Land Project Name" link, rather than returning
        ' Nothing.
        Dim projectName As String = (From dl In phase.DataLinks Where dl.LinkType.Equals("Land Project Name") Select dl.ReferenceValue).First
        ' Only the project filter is sent to the service; the zero-age test runs locally,
        ' returning the first match in service order and skipping summaries with no age.
        For Each reclamationSummary In GetContext.ReclamationSummaries.Where(Function(a) a.ProjectName = projectName)
            If reclamationSummary.AgeOfReclamation.HasValue Then
                If reclamationSummary.AgeOfReclamation.Value = 0 Then
                    Return reclamationSummary
                End If
            End If
        Next

        Return Nothing
    End Function

#End Region

#Region " Land Security Fund Contributions "
    Public Function GetLatestProjectSecurityFundContribution(projectName As String) As CumulativeSecurityFundContribution
        Dim projectGroup As ProjectGroup = GetContext.ProjectGroups.Where(Function(p) p.ProjectGroupName = projectName).FirstOrDefault
        If projectGroup Is Nothing Then
            Return Nothing
        End If
        ' A second context is opened here; the contribution with the highest Year wins, or Nothing
        ' when the group has none.
        Return GetContext.CumulativeSecurityFundContributions.Where(Function(p) p.ProjectGroupKey = projectGroup.ProjectGroupKey).OrderByDescending(Function(x) x.Year).FirstOrDefault
    End Function

#End Region

End Class
