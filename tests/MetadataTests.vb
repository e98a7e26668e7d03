Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing
Imports CaltaTo.Environment.OSIP.DataLibrary.Controllers
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata

' The data browser and the dataset pages of 001 over the metadata database stand-in
' (stubs/data/metadata.sqlite from 003's Metadata/Schema.sql and stubs/data/metadata-seed.sql).
Public Class MetadataTests

    ''' <summary>
    ''' Both the empty path and the explicit Home/Index path must give the same redirect, so the
    ''' default route and the named action are each checked.
    ''' </summary>
    <Theory>
    <InlineData("")>
    <InlineData("Home/Index")>
    Public Sub HomeRedirectsToTheDataBrowser(path As String)
        Dim home = Fetch("http://127.0.0.1:8001/" & path)

        ' A 302 with a Location of exactly /Browser means the target is a site-relative path, not
        ' an absolute address.
        Assert.Equal(302, home.Status)
        Assert.Equal("/Browser", home.Location)
    End Sub

    <Fact>
    Public Sub BrowserPageHoldsTheSearchFormTheFilterListsAndTheMapLink()
        ' The page is checked against literal markup fragments, so a change of attribute order,
        ' quoting or whitespace in the view breaks these assertions even if the page looks the
        ' same.
        Dim page = Fetch("http://127.0.0.1:8001/Browser")

        Assert.Equal(200, page.Status)
        Assert.Contains("<h1>Data browser</h1>", page.Body)
        Assert.Contains("<form id=""searchForm""", page.Body)
        Assert.Contains("<div id=""listCategory""></div>", page.Body)
        ' The map link must carry an exact absolute href as well as its id and text, so a changed
        ' map site address fails here.
        Assert.Contains("<a id=""mapSiteLink"" href=""http://127.0.0.1:8002/"">Map</a>", page.Body)
    End Sub

    ''' <summary>
    ''' Builds a SearchInput from a page, a sort expression and filters given flat as name, value,
    ''' name, value, then calls BrowserController.Search directly, without routing, and unwraps the
    ''' view's model. Pairs must have an even length. For example, Search(1, "Title", "Category",
    ''' "AIR") adds the single Parameter Category=AIR.
    ''' </summary>
    Private Shared Function Search(page As Integer, sort As String, ParamArray pairs() As String) As SearchGridModel
        Dim input As New SearchInput With {.Page = page, .Sort = sort}
        For i = 0 To pairs.Length - 1 Step 2
            input.Parameters.Add(New Parameter(pairs(i), pairs(i + 1)))
        Next
        ' DirectCast throws rather than giving Nothing if the action's model is of another type,
        ' so a changed view model fails loudly.
        Return DirectCast(New BrowserController().Search(input).ViewData.Model, SearchGridModel)
    End Function

    ''' <summary>
    ''' Joins dataset ids in the order given, so a comparison checks both which datasets came back
    ''' and their order. An empty sequence gives an empty string.
    ''' </summary>
    Private Shared Function Ids(datasets As IEnumerable(Of Dataset)) As String
        Return String.Join(",", datasets.Select(Function(d) d.DATASET_ID))
    End Function

    ''' <summary>
    ''' Each row gives up to two filters (an empty second name means one), the expected total match
    ''' count and the ids of the first page in title order. Only one page of five comes back, so
    ''' StartDate 2011-01-01 counts 11 but lists five ids. Two Category values widen the result (AIR
    ''' gives 4, AIR with LAND gives 6), while adding EndDate to StartDate narrows it from 11 to 10.
    ''' </summary>
    <Theory>
    <InlineData("Category", "AIR", "", "", 4, "3,1,2,12")>
    <InlineData("Category", "AIR", "Category", "LAND", 6, "3,1,2,13,12")>
    <InlineData("DataSourceType", "PDF", "", "", 1, "12")>
    <InlineData("Location", "CL", "", "", 3, "13,12,14")>
    <InlineData("ReportingSource", "2", "", "", 3, "12,4,5")>
    <InlineData("StartDate", "2011-01-01", "", "", 11, "3,1,2,12,14")>
    <InlineData("StartDate", "2011-01-01", "EndDate", "2011-06-01", 10, "3,1,2,14,4")>
    <InlineData("EndDate", "2001-06-01", "", "", 8, "1,2,4,5,9")>
    <InlineData("SearchByTitle", "River", "", "", 6, "4,5,9,8,10")>
    <InlineData("SearchByKeyword", "water", "", "", 7, "12,6,7,9,8")>
    <InlineData("SearchByTitleORKeyword", "Lake", "", "", 2, "6,7")>
    <InlineData("SearchByTitleORKeyword", "Monitoring", "Category", "LAND", 1, "12")>
    Public Sub SearchFiltersTheSiteSearchableDatasetsByEachKind(name1 As String, value1 As String, name2 As String, value2 As String, count As Integer, firstPage As String)
        ' The If operator picks a two-element or four-element array by whether the second name is
        ' empty.
        Dim pairs = If(name2 = "", {name1, value1}, {name1, value1, name2, value2})

        ' Always page 1 sorted by Title, so each expected id list is the title order of the first
        ' page.
        Dim model = Search(1, "Title", pairs)

        Assert.Equal(count, model.ItemCount)
        Assert.Equal(firstPage, Ids(model.Items))
    End Sub

    <Fact>
    Public Sub SearchPagesAndSortsTheWholeSite()
        ' With no filters, 15 searchable datasets at five per page give 3 pages, and page 2 under
        ' a descending start-date sort holds the sixth to tenth of them.
        Dim model = Search(2, "DATA_PERIOD_START_DATE desc")

        ' 15 of 17: 16 is not searchable, 17 is on another site.
        Assert.Equal(15, model.ItemCount)
        Assert.Equal(3, model.Pager.PageCount)
        Assert.Equal("13,15,2,1,10", Ids(model.Items))
    End Sub

    ''' <summary>
    ''' Each expected entry is identifier, display name, count and selected flag, joined by '|'.
    ''' Counts are over the whole site rather than narrowed by the posted filters: Athabasca counts
    ''' 15 even though Cold Lake is the posted Location.
    ''' </summary>
    <Theory>
    <InlineData("Categories", "AIR Air 4 True|GHG Climate Change 1 False|LAND Land 3 False|WATER Water 9 False")>
    <InlineData("DataSourceType", "PDF PDF Document 1 True|PDFS PDF Documents 1 False|REPORT Interactive Report 11 False|STATICREP Static Report 1 False|WEBSITE Website 1 False")>
    <InlineData("Locations", "ATH Athabasca 15 False|CL Cold Lake 3 True|PR Peace River 2 False")>
    <InlineData("ReportingSources", "1 Alberta Environment 9 False|2 Environment Canada 3 True|3 Wood Buffalo Environmental Association 3 False")>
    Public Sub FilterListsCountTheWholeSiteAndMarkThePostedValues(action As String, expected As String)
        ' One posted value per filter kind, so each list should mark exactly its own kind's value
        ' as selected.
        Dim posted As New List(Of Parameter) From {New Parameter("Category", "AIR"), New Parameter("DataSourceType", "PDF"),
                                                   New Parameter("Location", "CL"), New Parameter("ReportingSource", "2")}

        ' CallByName invokes the action named by the theory row through late binding, so one body
        ' covers the four list actions. The returned Object is converted to PartialViewResult,
        ' which fails if an action returns another result type.
        Dim result As PartialViewResult = CallByName(New BrowserController(), action, CallType.Method, posted)

        Dim items = DirectCast(result.ViewData.Model, SearchFilterListModel).Items
        ' Items are ordered by Identifier before joining, so the assertion does not depend on the
        ' order in which the action returns them.
        Assert.Equal(expected, String.Join("|", items.OrderBy(Function(i) i.Identifier).Select(Function(i) i.Identifier & " " & i.DisplayName & " " & i.Count & " " & i.Selected)))
    End Sub

    <Fact>
    Public Sub FiltersNameTheHashPartsAndDropUnknownOnes()
        ' The leading '#' is part of the argument. The fragment mixes known filters, a title
        ' search, a page number, an unknown name and an unknown Category value, and only
        ' recognised names with known values are expected back.
        Dim result = New BrowserController().Filters("#Category=AIR&DataSourceType=PDF&Location=CL&ReportingSource=2&SearchByTitle=x&page=2&bogus=1&Category=ZZZ")

        ' Data holds a List(Of SearchFilter). Filter ids take a prefix per kind (CAT_, DST_, LOC_,
        ' RS_) with a looked-up display name, SearchByTitle becomes KeySearch named by the
        ' searched text, page keeps its own name for both, and bogus and Category=ZZZ vanish.
        Dim filters = DirectCast(result.Data, List(Of SearchFilter))
        Assert.Equal("CAT_AIR Air|DST_PDF PDF Document|LOC_CL Cold Lake|RS_2 Environment Canada|KeySearch x|page page",
                     String.Join("|", filters.Select(Function(f) f.Id & " " & f.DisplayName)))
    End Sub

    ' ---- DatasetController and RedirectController, with a minimal request behind them.

    Private Shared ReadOnly CurrentContext As HttpContext = NewHttpContext()

    ' DatasetController takes HttpContext.Current.Cache when it is created. Mono's HttpRuntime would
    ' then put the web configuration system in place of the test run's (WebConfigurationManager.Init
    ' does so unless its default configuration is already set); the test folder is its application.
    Private Shared Function NewHttpContext() As HttpContext
        ' These domain values are set before any HttpContext is built, so the runtime takes the
        ' test output folder as the application root and '/' as its virtual path.
        AppDomain.CurrentDomain.SetData(".appPath", AppDomain.CurrentDomain.BaseDirectory)
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        ' This comes before the HttpContext constructor because building the context is what would
        ' bring in the web configuration system.
        KeepTestConfiguration()
        ' A request to the root with an empty query and a response writing to an in-memory
        ' StringWriter. It is built once through the shared field and reused by every
        ' DatasetController test.
        Return New HttpContext(New HttpRequest("", "http://127.0.0.1/", ""), New HttpResponse(New IO.StringWriter()))
    End Function

    ''' <summary>
    ''' Wires a DatasetController enough for its actions. The controller context gets a
    ''' FakeHttpContext carrying the parsed query, and a UrlHelper over the default route makes
    ''' generated links come out as /Dataset/Details/15-style paths. For example,
    ''' DatasetPage("number=A3") gives a request whose query holds number=A3.
    ''' </summary>
    Private Shared Function DatasetPage(query As String) As DatasetController
        ' This must precede the constructor, which reads HttpContext.Current.
        HttpContext.Current = CurrentContext
        Dim controller As New DatasetController
        Dim context As New FakeHttpContext(HttpUtility.ParseQueryString(query))
        Dim routeData As New RouteData
        routeData.Values("controller") = "Dataset"
        ' The route values name DetailsRedirect as the current action, matching the action most
        ' tests here call.
        routeData.Values("action") = "DetailsRedirect"
        controller.ControllerContext = New ControllerContext(context, routeData, controller)
        Dim routes As New RouteCollection
        ' UrlHelper builds redirect targets such as /Dataset/Details/2 from this pattern, and the
        ' empty id default lets controller/action URLs omit the id.
        routes.MapRoute("Default", "{controller}/{action}/{id}", New With {.controller = "Home", .action = "Index", .id = ""})
        controller.Url = New UrlHelper(New RequestContext(context, routeData), routes)
        Return controller
    End Function

    ''' <summary>
    ''' Reduces a result to one comparable string: 'redirect &lt;url&gt;', 'route &lt;action&gt;
    ''' &lt;controller&gt; &lt;id&gt;', or 'view &lt;name&gt;', followed by dataset ids for a
    ''' DatasetListingModel. Any other result type fails the DirectCast to ViewResult.
    ''' </summary>
    Private Shared Function Describe(result As ActionResult) As String
        If TypeOf result Is RedirectResult Then Return "redirect " & DirectCast(result, RedirectResult).Url
        If TypeOf result Is RedirectToRouteResult Then
            Dim values = DirectCast(result, RedirectToRouteResult).RouteValues
            ' Trim drops the trailing space left by a missing id, so the result reads 'route Index
            ' Browser' rather than ending in a blank.
            Return ("route " & values("action") & " " & values("controller") & " " & values("id")).Trim()
        End If
        Dim view = DirectCast(result, ViewResult)
        ' A listing view appends its ids, as in 'view Listing 1,2,3' for a number shared by
        ' several datasets.
        If TypeOf view.ViewData.Model Is DatasetListingModel Then Return "view " & view.ViewName & " " & Ids(DirectCast(view.ViewData.Model, DatasetListingModel).Datasets)
        Return "view " & view.ViewName
    End Function

    <Fact>
    Public Sub DetailsShowsASearchableDatasetWithItsViewsAndLinks()
        ' The cast fails if Details(1) redirects instead of returning a view.
        Dim result = DirectCast(DatasetPage("").Details(1), ViewResult)

        Dim dataset = DirectCast(result.ViewData.Model, DatasetDetailsModel).Dataset
        Assert.Equal("Air Quality Index - Fort McKay", dataset.TITLE)
        Assert.Equal("C1", dataset.ChartViews.Single().View.Number)
        ' Exactly one grid view filter is expected, since Single throws on none or several.
        Assert.Equal("CasaStationID=1071", dataset.GridDisplayView.ViewFilters.Select(Function(f) f.Field & "=" & f.Value).Single())
        Assert.Equal(2, dataset.DatasetLinks.Count)
        Assert.Equal(2, dataset.RelatedDatasets.Count)
        Assert.Equal(True, result.ViewData("IS_RELATED_LINKS_VISIBLE"))
        ' Dataset 16 exists but is not searchable, so Details answers with the NotFound view
        ' instead of the dataset.
        Assert.Equal("view NotFound", Describe(DatasetPage("").Details(16)))
    End Sub

    ''' <summary>
    ''' The rows cover these cases. A missing number routes back to the browser. An unknown number,
    ''' or one with no target, gives NotFound. A number with a target redirects to an absolute or
    ''' site-relative address. Numbers shared by several datasets use extra query values to pick
    ''' one, or fall back to a listing. The two S1 rows differ only in the key's casing and expect
    ''' different result kinds.
    ''' </summary>
    <Theory>
    <InlineData("", "route Index Browser")>
    <InlineData("number=ZZ9", "view NotFound")>
    <InlineData("number=N1", "view NotFound")>
    <InlineData("number=P1", "redirect http://127.0.0.1:8001/Content/docs/plan.pdf")>
    <InlineData("number=P2", "redirect /Content/docs/reclamation")>
    <InlineData("number=W1", "redirect http://127.0.0.1:8002/")>
    <InlineData("Number=S1", "route Details Dataset 15")>
    <InlineData("number=S1", "redirect /Dataset/Details/15?number=S1")>
    <InlineData("number=A3", "view Listing 1,2,3")>
    <InlineData("number=A3&CasaStationID=1065", "redirect /Dataset/Details/2?number=A3&CasaStationID=1065")>
    <InlineData("number=A3&StationID=90", "redirect /Dataset/Details/3?number=A3&StationID=90")>
    <InlineData("number=WA5&Source=S102", "redirect /Dataset/Details/5?number=WA5&Source=S102")>
    <InlineData("number=WA5&Source=S999", "view NotFound")>
    <InlineData("number=WA5&SensorID=101", "redirect /Dataset/Details/4?number=WA5&SensorID=101")>
    <InlineData("number=WA6&StationID=L2", "redirect /Dataset/Details/7?number=WA6&StationID=L2")>
    <InlineData("number=WA10&StationNo=0105", "redirect /Dataset/Details/9?number=WA10&StationNo=0105")>
    <InlineData("number=WA9&StationNo=AB07CC0030", "redirect /Dataset/Details/11?number=WA9&StationNo=AB07CC0030")>
    <InlineData("number=WA15", "view Listing 10,11")>
    Public Sub DetailsRedirectFollowsTheSetNumber(query As String, expected As String)
        Dim controller = DatasetPage(query)
        ' If returns the lowercase key's value unless it is Nothing and then falls back to the
        ' capitalised key, so an empty query passes Nothing.
        Dim number = If(HttpUtility.ParseQueryString(query)("number"), HttpUtility.ParseQueryString(query)("Number"))

        Assert.Equal(expected, Describe(controller.DetailsRedirect(number)))
    End Sub

    <Fact>
    Public Sub DisplayImageServesThePartnerLogo()
        ' Dataset 1's image must come back as PNG. Only the first four bytes are compared with a
        ' fixed file signature, not the whole file.
        Dim result = DirectCast(DatasetPage("").DisplayImage(1), FileContentResult)

        Assert.Equal("image/png", result.ContentType)
        Assert.Equal({&H89, &H50, &H4E, &H47}, result.FileContents.Take(4).Select(Function(b) CInt(b)).ToArray())
        ' An id with no image gives HttpNotFoundResult rather than an exception or an empty file.
        Assert.IsType(Of HttpNotFoundResult)(DatasetPage("").DisplayImage(99999))
    End Sub

    ''' <summary>
    ''' In the first row, one station number is reported together with a second number, separated by
    ''' ' / '. The second station number passes through unchanged.
    ''' </summary>
    <Theory>
    <InlineData("AB07DD0105", "AB07DD0010 / AB07DD0105")>
    <InlineData("AB07CC0030", "AB07CC0030")>
    Public Sub WaterQualityRedirectsToTheStationReport(stationNo As String, reported As String)
        Dim result = New RedirectController().WaterQuality(stationNo)

        ' The query value is compared unencoded, so the expected URL contains the raw ' / ' with
        ' its spaces.
        Assert.Equal("http://127.0.0.1:8100/waterquality/StationReport?stationNo=" & reported, result.Url)
    End Sub

End Class
