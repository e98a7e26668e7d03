' Serves the data browser page and the partial views behind its search, namely a results grid and
' facet lists for category and data source type. Index and Search read application settings and
' pass them to their views through ViewData. Search turns the posted parameters, page and sort
' into a grid model. Each facet action groups the full dataset query, counts the members of each
' group and marks the values the client already chose. It finds those choices by matching
' parameter names against the filter constants below.
Imports System.Linq.Dynamic
Imports System.Web.Mvc
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata

Namespace Controllers
<LogAndHandleError(View:="GenericError")>
Partial Public Class BrowserController
    Inherits Controller

#Region "Members"

    ''' <summary>
    ''' Names are compared with String.Equals against Parameter.name, which is exact and
    ''' case-sensitive. The client must post these names exactly as written.
    ''' </summary>
    Private Const CategoryFilterName As String = "Category"
    Private Const LocationFilterName As String = "Location"
    Private Const DataSourceTypeFilterName As String = "DataSourceType"
    Private Const ReportingSourceFilterName As String = "ReportingSource"
    Private Const StartDateFilterName As String = "StartDate"
    Private Const EndDateFilterName As String = "EndDate"
    Private Const SearchTextFilterName As String = "SearchText"

    Private Const SearchByTitleFilterName As String = "SearchByTitle"
    Private Const SearchByKeywordFilterName As String = "SearchByKeyword"
    Private Const SearchByTitleORKeywordFilterName As String = "SearchByTitleORKeyword"

    ''' <summary>
    ''' This appSettings key is read in Search, and its value reaches the grid view as SiteCode.
    ''' </summary>
    Private Const AppSettingsKeySiteName As String = "SiteName"

#End Region


#Region "Controller Actions (Methods)"
    ' GET: /Browser/
    Function Index() As ActionResult
        ' MapSiteUrl must exist in appSettings. A missing key returns Nothing, and calling
        ' ToString on it throws.
        ViewData("MapSiteUrl") = System.Configuration.ConfigurationManager.AppSettings("MapSiteUrl").ToString()
        Return View()
    End Function


    ' POST Search

    <HttpPost()>
    Function Search(ByVal input As SearchInput) As PartialViewResult

        'build search grid model
        Dim model As New SearchGridModel(GetDataSetQuery(input.Parameters, Nothing), input.Page, input.Sort)

        'pass Site code to View via ViewData
        ViewData("SiteCode") = System.Configuration.ConfigurationManager.AppSettings(AppSettingsKeySiteName)

        'return results
        Return PartialView("Grid", model)

    End Function
#End Region

#Region "Categories"
    ' POST "Categories lookup"
    <HttpPost()>
    Function Categories(ByVal parameters As List(Of Parameter)) As PartialViewResult

        'query Database
        Dim categoryQuery As IQueryable(Of DATASET_CATEGORy) = GetDataSetCategoryQuery(Nothing, Nothing)
        ' Starts as an empty list so that the Contains call in the grouping query still works when
        ' no parameters are posted. In that case no item is marked selected.
        Dim selectedValues As List(Of String) = New List(Of String)

        ' Model binding can leave parameters as Nothing when the request carries none.
        If (Not parameters Is Nothing) Then
            ' filter out all parms except category 
            selectedValues = parameters.Where(Function(x) CategoryFilterName.Equals(x.name)) _
                        .Select(Function(x) x.value).ToList
        End If


        ' Produces one item per related category row, counting the dataset-category rows that
        ' point to it. For example, three rows pointing to category code X, with a posted
        ' Category=X, yield Count 3 and Selected True. The counts come from the unfiltered
        ' category query, so the current search does not narrow them.
        Dim categoryQuery_group = From d In categoryQuery
                                  Group d By Key = d.CATEGORY_CODE1 Into g = Group
                                   Select New SearchFilterListItem With {.DisplayName = Key.NAME,
                                                                         .Count = g.Count(),
                                                                         .Selected = selectedValues.Contains(Key.CATEGORY_CODE),
                                                                         .Identifier = Key.CATEGORY_CODE,
                                                                         .FilterValue = Key.CATEGORY_CODE}

        'transform into a SearchListFilterModel and return PartialView
        Return PartialView("SearchFilterList", New SearchFilterListModel(categoryQuery_group.ToList, CategoryFilterName, "CAT_"))

    End Function
#End Region

#Region "Data Source Type"
    ' "DataSource Lookup"
    Function DataSourceType(ByVal parameters As List(Of Parameter)) As PartialViewResult

        'query Database
        Dim dataSourceTypeQuery As IQueryable(Of Dataset) = GetDataSetQuery(Nothing, Nothing)
        ' Unlike Categories, this action has no HttpPost attribute, so it answers any HTTP verb.
        Dim selectedValues As List(Of String) = New List(Of String)


        ' The same selection step as in Categories, but keyed on DataSourceType. Grouping then
        ' uses each dataset's FileType across the unfiltered dataset query, with FileTypeCode as
        ' both the identifier and the filter value under the DST_ prefix.
        If (Not parameters Is Nothing) Then
            ' filter out all parms except dataSourceType 
            selectedValues = parameters.Where(Function(x) DataSourceTypeFilterName.Equals(x.name)) _
                        .Select(Function(x) x.value).ToList
        End If


        'terms query
        Dim dataSourceTypeQuery_group = From d In dataSourceTypeQuery
                                        Group d By Key = d.FileType Into g = Group
                                        Select New SearchFilterListItem With {.DisplayName = Key.Name,
                                                                              .Count = g.Count(),
                                                                              .Selected = selectedValues.Contains(Key.FileTypeCode),
                                                                              .FilterValue = Key.FileTypeCode,
                                                                              .Identifier = Key.FileTypeCode}

        'transform into a SearchListFilterModel and return PartialView
        Return PartialView("SearchFilterList", New SearchFilterListModel(dataSourceTypeQuery_group.ToList, DataSourceTypeFilterName, "DST_"))

    End Function
#End Region

End Class
End Namespace
