Imports System.Web.Mvc
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace Controllers
    Partial Public Class BrowserController
        Inherits Controller

#Region "Data Set Filters"

        ''' <summary>
        ''' Builds the region and reporting-source filter lists for a search page, each from a
        ''' helper query called with two Nothing arguments. Each action groups the query's rows,
        ''' counts the rows in each group, and marks an item Selected when a posted parameter with
        ''' the matching filter name carries its key. Both actions render the same
        ''' "SearchFilterList" partial, differing only in filter name and prefix.
        ''' </summary>
        <HttpPost()>
        Function Locations(parameters As List(Of Models.Parameter)) As PartialViewResult

            Dim metadataContext = New Data.Metadata.MetadataDataContext

            Dim baseQ = GetDataSetLocationQuery(Nothing, Nothing)

            Dim selectedLocation As New List(Of String)

            ' With no posted parameters nothing is marked Selected, and the full list is still
            ' returned.
            If parameters IsNot Nothing Then
                ' Only parameters with the location filter name and a non-null Value count.
                ' Contains ignores duplicates, so posting "R1" twice still selects one item.
                selectedLocation = (From f In parameters
                                    Where f.Name = LocationFilterName AndAlso f.Value IsNot Nothing
                                    Select CType(f.Value, String)).ToList()
            End If


            ' Posted selections only set Selected; every count comes from the same unfiltered
            ' query. There is no Order By, so regions come in whatever order the query returns
            ' them.
            Dim filters = (From g In baseQ
                          Group By Region = g.Region Into Group
                          Select New SearchFilterListItem With {
                                    .DisplayName = Region.Name,
                                    .Count = Group.Count(),
                                    .Selected = selectedLocation.Contains(Region.RegionCode),
                                    .Identifier = Region.RegionCode,
                                    .FilterValue = Region.RegionCode
                                    }).ToList()

            ' "LOC_" and LocationFilterName go to the shared partial model, keeping these items
            ' apart from the "RS_" list.
            Dim model As New SearchFilterListModel(filters, LocationFilterName, "LOC_")
            Return PartialView("SearchFilterList", model)
        End Function

        <HttpPost()>
        Function ReportingSources(parameters As List(Of Models.Parameter)) As PartialViewResult
            Dim baseQ = GetDataSetReportingSourceQuery(Nothing, Nothing)

            ' An empty list matches no ID, so every item starts unselected.
            Dim selectedReportingSource As New List(Of Integer)

            If parameters IsNot Nothing Then
                ' Each value goes through CType to Integer, so a non-numeric value makes the
                ' request fail.
                selectedReportingSource = (From f In parameters
                                           Where f.Name = ReportingSourceFilterName
                                           Select CType(f.Value, Integer)).ToList()
            End If

            ' Groups with no ReportingSource are dropped, and the rest are sorted by Name. The
            ' query stays deferred until ToList below.
            Dim filters = From g In baseQ
                          Group By ReportingSource = g.ReportingSource Into Group
                   Where ReportingSource IsNot Nothing
                   Order By ReportingSource.Name
                   Select New SearchFilterListItem With {
                        .DisplayName = ReportingSource.Name,
                        .Count = Group.Count(),
                        .Selected = selectedReportingSource.Contains(ReportingSource.ReportingSourceID),
                        .Identifier = CType(ReportingSource.ReportingSourceID, String),
                        .FilterValue = CType(ReportingSource.ReportingSourceID, String)
                        }

            ' ToList runs the query and fixes the item list at this point.
            Dim model As New SearchFilterListModel(filters.ToList(), ReportingSourceFilterName, "RS_")
            Return PartialView("SearchFilterList", model)
        End Function

#End Region

    End Class

End Namespace
