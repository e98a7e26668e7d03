Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders
Imports System.Configuration
Imports System.Web.Mvc

Namespace Controllers
''' <summary>
''' Resolves datasets and views from the metadata database and builds view models by merging
''' configured, form and URL filters. Data is fetched through the provider mapped to each view name.
''' Every action runs under LogAndHandleError with the GenericError view.
''' </summary>
<LogAndHandleError(View:="GenericError")> _
Public Class DatasetController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' Taken from the current HttpContext when the controller is created. This cache is shared
    ''' application-wide across requests.
    ''' </summary>
    Private _ServerCache As System.Web.Caching.Cache = System.Web.HttpContext.Current.Cache

    Private Const CacheKeyIsRelatedLinksVisible = "IS_RELATED_LINKS_VISIBLE"
    Private Const CacheKeyIsFurtherReourcesLinksVisible = "IS_FURTHER_REOURCES_LINKS_VISIBLE"

    ''' <summary>
    ''' Displays the raw bytes of an image stored in the PARTNER_LOGOS_ICONS table.
    ''' </summary>
    ''' <param name="id">The unique id of the image row</param>
    Function DisplayImage(ByVal id As Integer) As ActionResult
        Dim ctx As New MetadataDataContext
        Dim plis = (From d In ctx.PARTNER_LOGOS_ICONs Where d.PARTNER_LOGOS_ICONS_ID = id).FirstOrDefault()
        If plis Is Nothing Then Return HttpNotFound()

        ' The image is served with the MIME type stored on the same row.
        Return Me.File(plis.IMAGE_DATA.ToArray(), plis.MIME_TYPE)
    End Function

    ''' <summary>
    ''' Executed when the url http://<server>/<app>/dataset/details/<id>
    ''' is requested. Retrieve the appropriate dataset and displays the
    ''' dataset model. If the request represents a dataset search, the
    ''' query string is included in the model.
    ''' </summary>
    ''' <param name="id">The unique id of the requested view</param>
    Function Details(ByVal id As Integer) As ActionResult
        Dim ctx As New MetadataDataContext

        Dim siteCode As String = ConfigurationManager.AppSettings("SiteName")

        ViewData("SiteCode") = siteCode

        Dim loadOptions As New System.Data.Linq.DataLoadOptions
        Dim model As New DatasetDetailsModel()

        ' LINQ to SQL only accepts load options set before the context runs its first query. These
        ' load the view and link data the details page uses along with the dataset.
        loadOptions.LoadWith(Of Dataset)(Function(d) d.DatasetViews)
        loadOptions.LoadWith(Of Dataset)(Function(d) d.DatasetLinks)
        loadOptions.LoadWith(Of DatasetLink)(Function(dl) dl.Link)
        loadOptions.LoadWith(Of Dataset)(Function(d) d.RelatedDatasets)
        loadOptions.LoadWith(Of DatasetView)(Function(dv) dv.View)
        loadOptions.LoadWith(Of DatasetView)(Function(dv) dv.ViewFilters)
        ctx.LoadOptions = loadOptions

        ' Datasets without IS_SEARCHABLE_FLAG are treated as not found.
        Dim dataset = (From d In ctx.DATASETs Where d.DATASET_ID = id And d.IS_SEARCHABLE_FLAG).FirstOrDefault

        '' Is it in the cache
        If _ServerCache.Item(CacheKeyIsRelatedLinksVisible) Is Nothing Or _ServerCache.Item(CacheKeyIsFurtherReourcesLinksVisible) Is Nothing Then
            'Determine whether related links and further resources link controls are to be shown
            Dim site As SITE = (From s As SITE In ctx.SITEs Where s.NAME = siteCode).FirstOrDefault()
            ' Cache.Add leaves an entry that already exists unchanged, with its old expiry. The
            ' view still gets the freshly read value. Entries expire 60 minutes after being added,
            ' with no sliding renewal.
            _ServerCache.Add(CacheKeyIsRelatedLinksVisible, site.IS_RELATED_LINKS_VISIBLE, Nothing, Now.AddMinutes(60), System.Web.Caching.Cache.NoSlidingExpiration, System.Web.Caching.CacheItemPriority.Normal, Nothing)
            _ServerCache.Add(CacheKeyIsFurtherReourcesLinksVisible, site.IS_FURTHER_REOURCES_LINKS_VISIBLE, Nothing, Now.AddMinutes(60), System.Web.Caching.Cache.NoSlidingExpiration, System.Web.Caching.CacheItemPriority.Normal, Nothing)
            ViewData(CacheKeyIsRelatedLinksVisible) = site.IS_RELATED_LINKS_VISIBLE
            ViewData(CacheKeyIsFurtherReourcesLinksVisible) = site.IS_FURTHER_REOURCES_LINKS_VISIBLE
        Else
            ViewData(CacheKeyIsRelatedLinksVisible) = _ServerCache.Item(CacheKeyIsRelatedLinksVisible)
            ViewData(CacheKeyIsFurtherReourcesLinksVisible) = _ServerCache.Item(CacheKeyIsFurtherReourcesLinksVisible)
        End If

        If dataset Is Nothing Then Return View("NotFound")

        model.Dataset = dataset
        model.QueryString = String.Empty

        ' The Count check stops Substring from running on an empty string. For ?a=1&b=x y the
        ' string becomes "a=1&b=x+y". Keys are not encoded.
        If Request.QueryString.Count > 0 Then
            For Each qs In Request.QueryString
                model.QueryString &= qs & "="
                model.QueryString &= Server.UrlEncode(Request.QueryString(qs)) & "&"
            Next
            model.QueryString = model.QueryString.Substring(0, model.QueryString.Length - 1)
        End If

        Return View(model)

    End Function

    ''' <summary>
    ''' Executed when the url http://<server>/<app>/dataset/detailsredirect/<number>
    ''' is requested. Retrieve the site-specific parameters from the query string
    ''' and redirect to the url associated with the dataset with the matching
    ''' set number.
    ''' </summary>
    ''' <param name="number">The set number configured for one of the site datasets</param>
    Function DetailsRedirect(ByVal [number] As String) As ActionResult
        Dim ctx As New MetadataDataContext

        Dim loadOptions As New System.Data.Linq.DataLoadOptions
        loadOptions.LoadWith(Of Dataset)(Function(d) d.FileType)
        ctx.LoadOptions = loadOptions


        ' This is a hack to make the CW_AGGREGATE_WATER_QUALITY page work. The web team
        ' redirected to the wrong URL as there are now two datasets with tag CW_AGGREGATE_WATER_QUALITY,
        ' WA9 and WA15. WA15 has the parameters and is the dataset with the lake summaries (not used yet).
        ' WA9 contains site conditions that is included in WA6.
        If [number] = "WA9" Then
            [number] = "WA15"
        End If

        If Not String.IsNullOrEmpty([number]) Then
            ' A set number can match several datasets. Zero, one or many decides between NotFound,
            ' a direct redirect and further narrowing.
            Dim ds = (From d In ctx.DATASETs Where d.SET_NUMBER = [number] And d.IS_SEARCHABLE_FLAG).ToList

            If ds.Count = 0 Then
                Return View("NotFound")
            ElseIf ds.Count = 1 Then
                Return RedirectDataset(ds.First)
            Else
                ' Source narrows in memory by exact REPORTING_SOURCE_NUMBER.
                If Request.QueryString("Source") IsNot Nothing Then
                    Dim source As String = Request.QueryString("Source").ToString
                    ds = ds.Where(Function(d) d.REPORTING_SOURCE_NUMBER = source).ToList
                    If ds.Count = 0 Then
                        Return View("NotFound")
                    ElseIf ds.Count = 1 Then
                        Return RedirectDataset(ds.First)
                    Else
                        Return RedirectDatasets([number], ds, ctx)
                    End If
                Else
                    Return RedirectDatasets([number], ds, ctx)
                End If
            End If
        Else
            ' An empty or missing number goes to the browser index.
            Return RedirectToAction("Index", "Browser")
        End If

    End Function

    <System.Web.Mvc.HttpPost()> _
    Public Function Chart(ByVal datasetViewId As Integer) As PartialViewResult
        ' No form parameters are passed, so only configured and URL filters apply.
        Dim input As New ChartInput
        input.ChartViewID = datasetViewId
        Return RefreshChart(input)
    End Function

#Region "Form Filtering"

    ''' <summary>
    ''' Executed when "Apply Filter" occurs for CHART type views.
    ''' </summary>
    ''' <param name="input">Form input</param>
    <System.Web.Mvc.HttpPost()> _
    Public Function RefreshChart(ByVal input As ChartInput) As PartialViewResult

        Try
            Dim viewModel As ViewModel = GetViewModel(input.ChartViewID, "CHART", input.Parameters)

            Dim chartModel As New ChartModel(viewModel)

            ' A pollutant trend bar graph with no parameters returns the Error view with an empty
            ' message.
            If viewModel.Parameters.Count = 0 And viewModel.ViewName.Equals("Charts/PollutantTrendBarGraph") Then
                Return PartialView("Error", "")
            End If

            Return PartialView(chartModel.ViewName, chartModel)

        Catch ex As ProviderValidationException
            Return PartialView("Error", ex.Message)

        End Try

    End Function

#End Region


#Region "OData Feed Links"



    ''' <summary>
    ''' Executed to display the Odata URL's to a DataProvider
    ''' </summary>
    ''' <param name="Id">DataSetView ID</param>
    <System.Web.Mvc.HttpPost()> _
    Public Function ODataLinks(ByVal Id As Integer) As PartialViewResult
        Try
            ' Only FORMFILTER views are accepted. Chart views use ODataLinksChart.
            Dim viewModel As ViewModel = GetViewModel(Id, "FORMFILTER", New List(Of Parameter))

            Return PartialView("ODataLinks\ODataLinks", viewModel)

        Catch ex As ProviderValidationException
            Return PartialView("Error", ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Get odata links for a Chart View
    ''' </summary>
    <System.Web.Mvc.HttpPost()> _
    Public Function ODataLinksChart(ByVal input As ChartInput) As PartialViewResult
        Try
            Dim viewModel As ViewModel = GetViewModel(input.ChartViewID, "CHART", input.Parameters)
            Return PartialView("ODataLinks\ODataLinks", viewModel)

        Catch ex As ProviderValidationException
            Return PartialView("Error", ex.Message)

        End Try

    End Function

#End Region


    ''' <summary>
    ''' Executed when a FORMFILTER type view is requested. Gets the default filter for
    ''' the view to and passes the information to the view FORMFILTER views.
    ''' </summary>
    ''' <param name="Id">DataSetView ID</param>
    ''' <returns>PartialView</returns>
    <System.Web.Mvc.HttpPost()> _
    Public Function FormFilter(ByVal Id As Integer) As PartialViewResult

        Try
            Dim viewModel As ViewModel = GetViewModel(Id, "FORMFILTER", New List(Of Parameter))

            ' Determine view based on filter method
            Return PartialView(viewModel.ViewName, viewModel)

        Catch ex As ProviderValidationException
            Return PartialView("Error", ex.Message)

        End Try

    End Function

#Region "Download Files"


    <System.Web.Mvc.HttpGet()> _
    Public Function PDF(ByVal Id As Integer) As ActionResult

        Dim viewModel As ViewModel = GetViewModel(Id, "DOWNLOAD", New List(Of Parameter))
        ' ViewName "Reports/X" gives "~/Views/Dataset/Reports/X.rdlc". GetReportProperties looks
        ' up "X.rdlc" by the last path segment.
        Dim rdlc As String = "~/Views/Dataset/" & viewModel.ViewName & ".rdlc"
        Dim reportRenderer As New ReportRenderer(rdlc, "PDF", viewModel.Data, GetReportProperties(viewModel.ViewName))
        Dim renderedReport As RenderedReport
        Dim prj As Object
        prj = viewModel.DatasetView.View.Name
        ' For TotalProduction, the file is named after the project, and Data must be a
        ' YearlyProductionTotals or DirectCast throws. Other views use the view name, for example
        ' "Name.pdf".
        If viewModel.DatasetView.View.ControlName = "TotalProduction" Then
            Dim ytp As YearlyProductionTotals = DirectCast(viewModel.Data, YearlyProductionTotals)
            prj = ytp.ProjectName

        End If
        renderedReport = reportRenderer.RenderReport()

        Return File(renderedReport.Bytes, renderedReport.MimeType, prj & "." & renderedReport.Extension)
    End Function


    <System.Web.Mvc.HttpPost()> _
    Public Function Grid(ByVal input As GridInput) As PartialViewResult
        Try
            ' Page is added before GetViewModel so the provider receives it. A URL Page parameter
            ' would replace it in the merge.
            input.Parameters.Add(New Parameter("Page", input.Page))

            Dim viewModel As ViewModel = GetViewModel(input.GridViewID, "GRIDDIS", input.Parameters)
            Dim gridModel As New GridModel(viewModel, input.Page)

            Return PartialView(gridModel.ViewName, gridModel)

        Catch ex As ProviderValidationException
            Return PartialView("Error", ex.Message)

        End Try
    End Function


    <System.Web.Mvc.HttpGet()> _
    Public Function Excel(ByVal Id As Integer) As ActionResult

        Dim viewModel As ViewModel = GetViewModel(Id, "DOWNLOAD", New List(Of Parameter))
        Dim rdlc As String = "~/Views/Dataset/" & viewModel.ViewName & ".rdlc"
        Dim reportRenderer As New ReportRenderer(rdlc, "Excel", viewModel.Data, GetReportProperties(viewModel.ViewName))
        Dim renderedReport As RenderedReport
        Dim prj As Object
        prj = viewModel.DatasetView.View.Name
        ' Same naming rule as PDF: the project name for TotalProduction, otherwise the view name.
        If viewModel.DatasetView.View.ControlName = "TotalProduction" Then
            Dim ytp As YearlyProductionTotals = DirectCast(viewModel.Data, YearlyProductionTotals)
            prj = ytp.ProjectName

        End If
        renderedReport = reportRenderer.RenderReport()

        Return File(renderedReport.Bytes, renderedReport.MimeType, prj & "." & renderedReport.Extension)

    End Function

#End Region

    ''' <summary>
    ''' Validate download parameters
    ''' </summary>
    ''' <param name="Id">Dataset View Data</param>
    <System.Web.Mvc.HttpGet()> _
    Public Function ValidateDownLoadParameters(ByVal Id As Integer) As ActionResult
        Dim viewModel As ViewModel = Nothing

        Try
            viewModel = GetViewModel(Id, "DOWNLOAD", New List(Of Parameter))
            Return JavaScript("ok")
        Catch ex As ProviderValidationException
            ' Returns "ok" or the validation message as a JavaScript result. Only
            ' ProviderValidationException is turned into a message.
            Return JavaScript(ex.Message.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Executed when the url http://<server>/<app>/dataset/chartbyid/<id>
    ''' is requested.
    ''' </summary>
    ''' <param name="Id">The unique id of the requested view</param>
    <System.Web.Mvc.HttpGet()> _
    Public Function ChartById(ByVal Id As Integer) As ActionResult

        Dim viewModel As ViewModel = GetViewModel(Id, "CHART", New List(Of Parameter))
        Dim chartModel As New ChartModel(viewModel)

        Return View("ChartPage", chartModel)

    End Function

    ''' <summary>
    ''' Executed when the url http://<server>/<app>/dataset/chartbynumber/<number>
    ''' is requested.
    ''' </summary>
    ''' <param name="number">The unique tag of the requested view</param>
    <System.Web.Mvc.HttpGet()> _
    Public Function ChartByNumber(ByVal [number] As String) As ActionResult
        Dim ctx As New MetadataDataContext

        ' If several views share a number, the first match is used.
        Dim metadataView As View = (From v In ctx.Views Where v.Number = [number]).FirstOrDefault

        If metadataView Is Nothing = False Then

            Try
                ' This DatasetView is built in memory and has no ViewFilters, so only query-string
                ' parameters apply. No view-type check is made.
                Dim datasetView As DatasetView = New DatasetView() With {.View = metadataView}

                Dim viewModel = New ViewModel() With {
                    .DatasetView = datasetView,
                    .Parameters = GetQueryStringParameters()
                }

                GetModelData(viewModel)

                Dim chartModel = New ChartModel(viewModel)

                Return View("ChartPage", "Chart", chartModel)

            Catch ex As ProviderValidationException
                Return View("ErrorSimple", "Chart", ex.Message)

            End Try

        Else
            Return View("ChartNotFound", "Chart")

        End If

    End Function

    ''' <summary>
    ''' Executed when the url http://<server>/<app>/griddis/number/<number>
    ''' is requested. Check Grid by Number.
    ''' </summary>
    ''' <param name="number">The unique tag of the requested view</param>
    <System.Web.Mvc.HttpGet()> _
    Public Function GridByNumber(ByVal [number] As String) As ActionResult
        Dim ctx As New MetadataDataContext

        Dim metadataView As View = (From v In ctx.Views Where v.Number = [number]).FirstOrDefault

        If metadataView Is Nothing = False Then

            Try
                Dim datasetView As DatasetView = New DatasetView() With {.View = metadataView}

                Dim viewModel = New ViewModel() With {
                    .DatasetView = datasetView,
                    .Parameters = GetQueryStringParameters()
                }

                GetModelData(viewModel)

                ' Page reaches the provider as a parameter and is then taken out of the model's
                ' parameters. A non-numeric Page stays in the list, and page 1 is shown.
                Dim page As Parameter = viewModel.Parameters.GetParameter("Page")
                Dim pageNumber As Integer = 1
                If page IsNot Nothing AndAlso IsNumeric(page.Value) Then
                    pageNumber = CInt(page.Value)
                    viewModel.Parameters.Remove(page)
                End If

                Dim gridModel = New GridModel(viewModel, pageNumber)

                Return View("GridPage", gridModel)

            Catch ex As Exception
                Return View("ErrorSimple", "Empty", ex.Message)

            End Try

        Else
            Return View("GridNotFound")

        End If

    End Function

#Region "Helper Functions"

    ''' <summary>
    ''' Creates a view model for display.
    ''' </summary>
    ''' <param name="viewID">View ID to look up</param>
    ''' <param name="viewTypeCode">Expected view type code</param>
    ''' <param name="inputParameters">Selected filters (for forms only)</param>
    ''' <returns>View Model</returns>
    Private Function GetViewModel(ByVal viewID As Integer, ByVal viewTypeCode As String, ByVal inputParameters As List(Of Parameter)) As ViewModel

        Dim ctx As New MetadataDataContext

        Dim loadOptions As New System.Data.Linq.DataLoadOptions
        loadOptions.LoadWith(Of DatasetView)(Function(dv) dv.ViewFilters)
        loadOptions.LoadWith(Of DatasetView)(Function(dv) dv.View)
        ctx.LoadOptions = loadOptions

        Dim datasetView As DatasetView = (From dv In ctx.DatasetViews Where dv.DatasetViewID = viewID).FirstOrDefault

        ' Plain exceptions here are not the ProviderValidationException that the actions catch, so
        ' they leave the action.
        If datasetView Is Nothing Then
            Throw New Exception("Dataset View not found")
        ElseIf datasetView.View Is Nothing Then
            Throw New Exception("View not found")
        ElseIf datasetView.View.ViewTypeCode <> viewTypeCode Then
            Throw New Exception(String.Format("View returned is of type {0}. Expected view of type {1}.", datasetView.View.ViewTypeCode, viewTypeCode))
        Else
            ' Get the parameters configured on the server for the specific view
            Dim configuredParams As New List(Of Parameter)
            For Each vf As ViewFilter In datasetView.ViewFilters
                configuredParams.Add(New Parameter(vf.Field, vf.Value))
            Next

            ' Merge the parameters from the filter form into the configured parameters
            MergeFilterSet(configuredParams, inputParameters)

            ' Merge the parameters from the URL
            Dim urlParameters = GetQueryStringParameters()
            ' Merge order sets precedence: configured filters, then form input, then URL. For
            ' example, configured Region=A, form Region=B and URL Region=C leave only Region=C.
            MergeFilterSet(configuredParams, urlParameters)

            ' Get the data for the specified input parameters
            Dim viewModel = New ViewModel() With {
                .DatasetView = datasetView,
                .Parameters = configuredParams
            }
            GetModelData(viewModel)

            Return viewModel

        End If

    End Function

    ''' <summary>
    ''' Get the data for the viewModel given the status of its parameters
    ''' </summary>
    ''' <param name="viewModel">The view model to get data for.</param>
    ''' <remarks>The parameters of the view model give the selected filters.</remarks>
    Private Sub GetModelData(ByVal viewModel As ViewModel)

        Dim mappings As Dictionary(Of String, String) = CType(HttpContext.Application("ProviderMappings"), Dictionary(Of String, String))
        ' ProviderMappings maps a view name to a type name that Type.GetType can resolve. A
        ' missing key throws KeyNotFoundException. An unresolved type yields Nothing, which
        ' CreateInstance rejects. Each call creates a new provider with its parameterless
        ' constructor.
        Dim hit As Type = Type.GetType(mappings.Item(viewModel.ViewName))
        Dim prov As IDataProvider = Activator.CreateInstance(hit)

        Dim msg As String = String.Empty
        ' The ProviderValidationException message is whatever msg holds after validation. Data and
        ' OData URL are fetched only when validation passes.
        If prov.ValidateParameters(viewModel.Parameters, msg) Then
            viewModel.DataType = prov.Type
            viewModel.Data = prov.GetData(viewModel.Parameters)
            viewModel.ODataURL = prov.GetODataURL(viewModel.Parameters)
        Else
            Throw New ProviderValidationException(msg, prov, viewModel.Parameters)
        End If

    End Sub

    Private Function GetQueryStringParameters() As List(Of Parameter)
        Dim parameters = New List(Of Parameter)
        For Each key In Request.QueryString
            Dim value As String = Request.QueryString(key).ToString
            ' Date strings are kept whole, so a date written with a comma is not split. Other
            ' values are split on commas into repeated parameters: Station=1,2 becomes Station=1
            ' and Station=2.
            If IsDate(value) Then
                parameters.Add(New Parameter(key.ToString, value))
            Else
                If value.Contains(",") Then
                    Dim vals = value.Split(",")
                    For Each val As String In vals
                        parameters.Add(New Parameter(key.ToString, val))
                    Next
                Else
                    parameters.Add(New Parameter(key.ToString, Request.QueryString(key).ToString))
                End If
            End If
        Next
        Return parameters
    End Function

    ''' <summary>
    ''' Update the active set with the new set. Overwrite the value of any common parameter
    ''' that has a blank value.
    ''' </summary>
    ''' <param name="activeSet">Name value pairs to update</param>
    ''' <param name="newSet">Name value pairs that update</param>
    Private Sub MergeFilterSet(ByVal activeSet As List(Of Parameter), ByVal newSet As List(Of Parameter))
        ' Loop through the new settings (from the form). Delete the old parameter
        ' and add the new one. This insures that blank string sets result in filter
        ' settings that get deleted.
        For Each newParameter In newSet
            ' Every existing parameter with the same name is removed before the new ones are
            ' appended. A multi-valued name, such as Station=1 and Station=2, is replaced as a
            ' group. New parameters end up after the remaining configured ones.
            Dim oldParameters = activeSet.GetParameters(newParameter.Name)
            If oldParameters IsNot Nothing AndAlso oldParameters.Count > 0 Then
                For Each oldParameter In oldParameters
                    activeSet.Remove(oldParameter)
                Next
            End If
        Next
        activeSet.AddRange(newSet)

    End Sub

    ''' <summary>
    ''' Get report data for the configured rdlc
    ''' </summary>
    ''' <param name="viewName">Name of the view whose rdlc is configured</param>
    Private Function GetReportProperties(ByVal viewName As String) As ReportInfo
        ' First throws if ReportProperties has no entry with this name, so every DOWNLOAD view
        ' needs one.
        Dim rptName As String = viewName.Split("/").Last & ".rdlc"

        Dim rprt As List(Of ReportInfo) = CType(HttpContext.Application("ReportProperties"), List(Of ReportInfo))
        Return (From r As ReportInfo In rprt Where r.Name = rptName).First

    End Function

    ''' <summary>
    ''' Handle instances of datasets sharing the same set number. Filter the datasets by
    ''' the unique dataset IDs possible for the given input combination of number and
    ''' query parameters.
    ''' </summary>
    ''' <param name="number">Set number for the dataset.</param>
    ''' <param name="datasets">Datasets which can satisfy the set number</param>
    Private Function RedirectDatasets(ByVal number As String, ByVal datasets As List(Of Dataset), ByVal context As MetadataDataContext) As ActionResult
        Dim resultIds As IQueryable(Of Integer) = Nothing

        Dim casaStationID As String = Request.QueryString("CasaStationID")
        Dim stationID As String = Request.QueryString("StationID")
        Dim stationNo As String = Request.QueryString("StationNo")
        Dim sensorID As String = Request.QueryString("SensorID")

        ' Set numbers are compared in upper case, so wa5 and WA5 select the same case.
        Select Case number.ToUpper
            Case "A3"
                Dim casaFilters = From vf In context.ViewFilters Where (vf.Field = "CasaStationID" And vf.Value = casaStationID) Or (vf.Field = "StationID" And vf.Value = stationID)
                resultIds = From f In casaFilters Select f.DatasetView.DatasetID

            Case "WA5", "WA6"
                Dim locationFilters = From vf In context.ViewFilters Where (vf.Field = "SensorID" And vf.Value = sensorID) Or (vf.Field = "StationID" And vf.Value = stationID)
                resultIds = From f In locationFilters Select f.DatasetView.DatasetID

            Case "WA9"
                If (String.IsNullOrEmpty(stationNo)) = False Then
                    ' Contains is a substring match, so StationNo 12 also matches a filter value
                    ' of 312.
                    Dim locationFilter = From vf In context.ViewFilters Where vf.Field = "StationNo" And vf.Value.Contains(stationNo)
                    resultIds = From f In locationFilter Select f.DatasetView.DatasetID
                Else
                    resultIds = (From d In datasets Select d.DATASET_ID).AsQueryable
                End If

            Case "WA10" ' Added conditions for WA10
                If (String.IsNullOrEmpty(stationNo)) = False Then
                    Dim locationFilter = From vf In context.ViewFilters Where vf.Field = "StationNo" And vf.Value.Contains(stationNo)
                    resultIds = From f In locationFilter Select f.DatasetView.DatasetID
                Else
                    resultIds = (From d In datasets Select d.DATASET_ID).AsQueryable
                End If

            Case "WA15"
                If (String.IsNullOrEmpty(stationNo) = False) Then
                    ' This searches all datasets by REPORTING_SOURCE_NUMBER substring. The set
                    ' number only narrows the result later, in the intersection below.
                    Dim datasetsWithStationNo = From d In context.DATASETs Where d.REPORTING_SOURCE_NUMBER.Contains(stationNo)
                    resultIds = From t In datasetsWithStationNo Select t.DATASET_ID
                End If

        End Select

        ' An empty match leaves the candidate list unfiltered, just as an unknown number or WA15
        ' without StationNo does (resultIds stays Nothing). So a station that matches nothing
        ' shows the listing or the single dataset, not NotFound.
        Dim selectedDatasets As New List(Of Integer)
        If resultIds IsNot Nothing Then selectedDatasets = resultIds.ToList
        If selectedDatasets.Count > 0 Then
            ' The IDs can name datasets outside the candidates, since the filter queries ignore
            ' the set number. Intersecting with the candidates keeps only those that share the set
            ' number.
            datasets = datasets.Where(Function(d) selectedDatasets.ToList.Contains(d.DATASET_ID)).ToList
        End If

        If datasets.Count = 0 Then
            Return View("NotFound")

        ElseIf datasets.Count = 1 Then
            Return RedirectDataset(datasets.First)

        Else
            Dim listingModel As New DatasetListingModel(datasets)
            Return View("Listing", listingModel)

        End If

    End Function


    ''' <summary>
    ''' Do the appropriate redirect for a single dataset.
    ''' </summary>
    ''' <param name="dataset">Dataset to redirect to.</param>
    Private Function RedirectDataset(ByVal dataset As Dataset) As ActionResult
        Select Case dataset.FILE_TYPE_CODE
            Case "PDF", "PDFS", "WEBSITE"
                ' Any URL starting with "http" (including https) is used as is. Otherwise it is
                ' joined to the application root: "/lib" and "docs/a.pdf" give "/lib/docs/a.pdf".
                If dataset.URL.StartsWith("http") Then
                    Return Redirect(dataset.URL)
                Else
                    Dim url As String = Request.ApplicationPath
                    If url.EndsWith("/") = False Then url &= "/"
                    url &= dataset.URL
                    Return Redirect(url)
                End If

            Case "REPORT", "STATICREP" ' Also include a query string
                ' The route values of this request are reused with id set to the dataset, so the
                ' redirect targets Details for that dataset.
                Dim rvd = RouteData.Values
                rvd.Remove("id")
                rvd.Add("id", dataset.DATASET_ID)

                Dim qsParams = GetQueryStringParameters()

                ' Remove number, since it does not match the original
                qsParams = qsParams.Where(Function(qs) qs.Name <> "Number").ToList

                ' "?" is appended only when there are parameters to follow.
                If qsParams.Count > 0 Then
                    Dim reportUrl As String = Url.Action("Details", "Dataset", rvd)
                    reportUrl &= "?"
                    For Each qs In qsParams
                        ' Parameters are rebuilt from the split list, so a=1,2 in the incoming URL
                        ' is sent on as a=1&a=2. Only values are encoded. The trailing "&" is
                        ' removed below.
                        reportUrl &= qs.Name & "=" & Url.Encode(qs.Value) & "&"
                    Next
                    reportUrl = reportUrl.Substring(0, reportUrl.Length - 1)
                    Return Redirect(reportUrl)

                Else
                    Return RedirectToAction("Details", rvd)

                End If

            ' File types other than those above go to the browser index.
            Case Else
                ' Should never get here
                Return RedirectToAction("Index", "Browser")
        End Select
    End Function

#End Region

End Class
End Namespace
