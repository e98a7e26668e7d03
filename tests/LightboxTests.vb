Imports System.Collections.Specialized
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing
Imports ixdelia.osip.lightboxserver
Imports ixdelia.osip.lightboxserver.lightboxcontrollers

''' <summary>
''' The 002 lightbox pages (climate change, land impacts, contact, projects, tailing ponds, water use),
''' run through their controllers with the settings of tests/app.config: the stand-in server for the
''' data (stubs/data/enforcements, oilsands, mapservice) and the SMTP server that start.sh runs for the contact form.
''' </summary>
Public Class LightboxTests

    ''' <summary>
    ''' Read once from the local clock when the class is first used; the production and water tests
    ''' expect the sites' "last year" to be the same year.
    ''' </summary>
    Private Shared ReadOnly LastYear As Integer = DateTime.Now.Year - 1

    <Fact>
    Public Sub ComplianceHistoryGraphEmbedsChartC30OfTheProject()
        ' The arguments are the stylesheet and the project id; the project id must appear last in
        ' the embedded URL, which points at port 8001.
        Dim result = DirectCast(New ClimateChangeLBController().GetComplianceHistoryGraph("lb.css", "5"), ViewResult)
        Assert.Equal("http://127.0.0.1:8001/DataSet/ChartByNumber?Number=C30&Width=705&Height=365&ProjectId=5", result.ViewData("graphURL"))
    End Sub

    <Fact>
    Public Sub GHGGraphEmbedsChartC32OfTheProject()
        Dim result = DirectCast(New ClimateChangeLBController().GetGHGGraph("lb.css", "true", "5"), ViewResult)
        Assert.Equal("http://127.0.0.1:8001/DataSet/ChartByNumber?Number=C32&Width=705&Height=365&ProjectId=5", result.ViewData("graphURL"))
    End Sub

    <Fact>
    Public Sub GHGIntensityGraphEmbedsChartC31OfTheProject()
        Dim result = DirectCast(New ClimateChangeLBController().GetGHGIntensityGraph("lb.css", "false", "5"), ViewResult)
        Assert.Equal("http://127.0.0.1:8001/DataSet/ChartByNumber?Number=C31&Width=705&Height=365&ProjectId=5", result.ViewData("graphURL"))
    End Sub

    <Fact>
    Public Sub LandImpactChartsEmbedGridsGD8GD9AndChartsC17C18()
        ' The comparisons are exact strings, so the "Dataset" path casing here and "DataSet" in
        ' the climate URLs must both match exactly.
        Dim result = DirectCast(New LandImpactsLBController().GetLandImpactCharts("lb.css"), ViewResult)
        Assert.Equal("http://127.0.0.1:8001/Dataset/GridByNumber?Number=GD8&Unit=2&Width=705&Height=370", result.ViewData("projectTable"))
        Assert.Equal("http://127.0.0.1:8001/Dataset/ChartByNumber?Number=C17&Unit=2&Width=705&Height=370", result.ViewData("projectGraph"))
        Assert.Equal("http://127.0.0.1:8001/Dataset/GridByNumber?Number=GD9&Unit=2&Width=705&Height=370", result.ViewData("yearTable"))
        Assert.Equal("http://127.0.0.1:8001/Dataset/ChartByNumber?Number=C18&Unit=2&Width=705&Height=370", result.ViewData("yearGraph"))
    End Sub

    <Fact>
    Public Sub ContactFormSendsAValidMessageThroughTheSmtpServer()
        ' Taking a snapshot of the mail folder first means only files written by this post are
        ' counted. xUnit runs the tests of one class one after another, so the two contact tests
        ' do not overlap.
        Dim before = MailFiles()
        Dim result = PostContact("Ann Lee", "ann@example.org", "Hello there")

        Assert.True(DirectCast(result.Model, EmailMessage).MessageSent)
        Dim sent = MailFiles().Except(before).ToList()
        ' Exactly one new file means one message per valid post.
        Assert.Single(sent)
        Dim text = File.ReadAllText(sent(0))
        Assert.Contains("To: contact@portal.example", text)
        Assert.Contains("ann@example.org", text)
        Assert.Contains("Hello there", text)
    End Sub

    <Fact>
    Public Sub ContactFormRefusesABadAddressAndSendsNothing()
        Dim before = MailFiles()
        ' The address fails validation while PostContact binds the form, before the action runs.
        Dim result = PostContact("Ann Lee", "ann at example", "Hello there")

        Assert.False(DirectCast(result.Model, EmailMessage).MessageSent)
        ' The error is recorded in ModelState under the property name and carries exactly one
        ' message.
        Assert.Equal("Email Address Invalid", result.ViewData.ModelState("EmailAddress").Errors.Single().ErrorMessage)
        ' A refused post must write no file at all.
        Assert.Empty(MailFiles().Except(before))
    End Sub

    <Fact>
    Public Sub EnforcementsOfACompanyAreNewestFirstWithTheirPenalties()
        Dim items = DirectCast(DirectCast(New ProjectsLBController().GetEnforcements("Athabasca Ridge Mining Ltd.", "lb.css"), ViewResult).Model, EnforcementItems)

        Assert.Equal("lb.css", items.CssPage)
        Assert.Equal({New DateTime(2023, 8, 2), New DateTime(2021, 12, 31), New DateTime(2019, 12, 31)}, items.Enforcements.Select(Function(e) e.StatusDate))
        ' Where an action has no penalty, the amount shows as 0 rather than being left out.
        Assert.Equal({0D, 45000D, 0D}, items.Enforcements.Select(Function(e) e.PenaltyAmount))
        Assert.Equal("Water Act", items.Enforcements(0).Legislation)
    End Sub

    <Fact>
    Public Sub TotalProductionIsLastYearsInMillionBarrelsAndCubicMetres()
        Dim result = DirectCast(New ProjectsLBController().GetTotalProduction("lb.css"), ViewResult)

        ' stubs/data/oilsands/YearlySeeds.json, last year: the mines (1, 2, 4, 51) market 27,015,132 m³
        ' (90 % of their bitumen), the in situ projects (6, 7, 8) 16,560,153 m³; a m³ is 6.2898 barrels.
        Assert.Equal(LastYear, result.ViewData("mineYear"))
        Assert.Equal(LastYear, result.ViewData("inSituYear"))
        ' Values are rounded to two decimals. Mines: 27,015,132 m³ is 27.02 million m³, and times
        ' 6.2898 that is 169,919,777 barrels, or 169.92 million. In situ: 16,560,153 m³ times
        ' 6.2898 is about 104.16 million barrels, or 16.56 million m³.
        Assert.Equal({169.92D, 27.02D, 104.16D, 16.56D}, {"mineProduction", "mineProductionM", "inSituProduction", "inSituProductionM"}.Select(Function(k) CDec(result.ViewData(k))))
    End Sub

    <Fact>
    Public Sub TailingPondsTotalsSumTheLayersPondsAndSkipAMissingVolume()
        Dim controller As New TailingPondsLBController()
        ' The request URL gives the action the scheme, host and port that rootURL must carry.
        controller.ControllerContext = New ControllerContext(New FakeHttpContext(url:="http://127.0.0.1:8002/TailingPondsLB/GetTotalSize?layerId=3"), New RouteData(), controller)
        Dim result = DirectCast(controller.GetTotalSize("lb.css", 3), ViewResult)

        ' stubs/data/mapservice/layers.json, layer 3: eight ponds of 216,340,000.75 m² in all, seven
        ' with 1,435,800,000.75 m³ of mature fine tailings, imaged in 2023.
        Assert.Equal("216", result.ViewData("area"))
        ' 216,340,000.75 m² is 216.34 km², shown as "216"; in acres it is about 53,458.8, shown as
        ' "53,459".
        Assert.Equal("53,459", result.ViewData("areaAcres"))
        ' The volume is rounded to a whole number and stored as a Double.
        Assert.Equal(1435800001.0, result.ViewData("volume"))
        Assert.Equal("1,436", result.ViewData("volumeMillionMetres3"))
        ' The imaging year appears in parentheses with a leading space.
        Assert.Equal(" (2023)", result.ViewData("dateString"))
        Assert.Equal("http://127.0.0.1:8002/", result.ViewData("rootURL"))
    End Sub

    ''' <summary>
    ''' Water use is in m³ in the oil sands API (002 shows its totals in million m³), as the
    ''' intensity (m³ of water per m³ of production) is.
    ''' </summary>
    <Fact>
    Public Sub WaterUseShowsLastYearsTotalsInMillionsOfCubicMetresAndTheAverages()
        Dim result = DirectCast(New WaterLBController().GetWaterUse("lb.css"), ViewResult)

        ' The stand-in's yearly summaries of each industry type, last year.
        Dim byType = OilSands().YearlySummariesByIndustryType.Where(Function(s) s.Year = LastYear).ToList().ToDictionary(Function(s) s.IndustryType)
        Dim mine = byType("Oil Sands Mine"), inSitu = byType("In Situ"), upgrader = byType("Upgrader")
        Assert.Equal({LastYear, LastYear, LastYear, LastYear}, {"totalMineWaterYear", "totalInSituWaterYear", "totalUpgraderWaterYear", "AverageMineFreshWaterPerBarrelCrudeYear"}.Select(Function(k) CInt(result.ViewData(k))))
        ' Totals are m³ divided by one million and rounded to two decimals; for in situ the
        ' brackish water is added to the fresh water first.
        Assert.Equal(Math.Round(mine.FreshWaterUse.Value / 1000000D, 2), CDec(result.ViewData("totalMineWater")))
        Assert.Equal(Math.Round((inSitu.FreshWaterUse.Value + inSitu.BrackishWaterUse.Value) / 1000000D, 2), CDec(result.ViewData("totalInSituWater")))
        Assert.Equal(Math.Round(upgrader.FreshWaterUse.Value / 1000000D, 2), CDec(result.ViewData("totalUpgraderWater")))
        ' Intensities are rounded to one decimal.
        Assert.Equal(Math.Round(mine.FreshWaterUseIntensity.Value, 1), CDec(result.ViewData("AverageMineFreshWaterPerBarrelCrude")))
        Assert.Equal(Math.Round(inSitu.BrackishWaterUseIntensity.Value, 1), CDec(result.ViewData("AverageInSituBrackishWaterPerBarrelBitumen")))
    End Sub

    ''' <summary>The opening heading of 002's Content/About.html, and the stylesheet link of the Lightbox master for cssPage=lb.css.</summary>
    Private Const AboutHeading As String = "<h1>About the Oil Sands Information Portal</h1>"
    Private Const StylesheetLink As String = "<link rel=""stylesheet"" type=""text/css"" href=""lb.css"" />"

    <Fact>
    Public Sub StyledLightBoxShowsTheContentPageUnderTheStylesheetWithItsDate()
        ' Fetches the page from the running site on port 8002, so the real views render.
        Dim page = Fetch("http://127.0.0.1:8002/LightboxLB/GetStyledLightBox?cssPage=lb.css&contentPage=About.html").Body

        Assert.Contains(StylesheetLink, page)
        Assert.Contains(AboutHeading, page)
        ' Only the prefix is checked, because the date that follows depends on the file.
        Assert.Contains("<p class=""modified"">Last modified: ", page)
    End Sub

    <Fact>
    Public Sub AboutContentIsTheBodyOfTheAboutPageUnderTheStylesheet()
        Dim page = Fetch("http://127.0.0.1:8002/PortalLB/GetAboutContent?cssPage=lb.css").Body

        Assert.Contains(StylesheetLink, page)
        Assert.Contains(AboutHeading, page)
        ' The content is the page body only, so the page's title element must not appear.
        Assert.DoesNotContain("<title>About the Oil Sands Information Portal</title>", page)
    End Sub

    <Fact>
    Public Sub PageContentIsTheNamedPageOrSaysItCouldNotBeLoaded()
        Assert.Contains(AboutHeading, Fetch("http://127.0.0.1:8002/PortalLB/GetPageContent?cssPage=lb.css&contentPage=About.html").Body)
        ' A missing page must still come back as a page, with a message naming its virtual path.
        Assert.Contains("Couldn't load file: '~/Content/Missing.html'", Fetch("http://127.0.0.1:8002/PortalLB/GetPageContent?cssPage=lb.css&contentPage=Missing.html").Body)
    End Sub

    ''' <summary>The messages that the SMTP server of tests/app.config (started by start.sh) stored in 002's App_Data/mail.</summary>
    Private Shared Function MailFiles() As List(Of String)
        ' FakeServer is used here only for its path mapping.
        Dim folder = New FakeServer("002_ixdeliaosiplightboxserver/src").MapPath("~/App_Data/mail/new")
        ' If the folder does not exist yet, the result is an empty list, so a snapshot taken
        ' before the first message still works.
        Return If(Directory.Exists(folder), Directory.GetFiles(folder).ToList(), New List(Of String))
    End Function

    ''' <summary>Binds the posted form as MVC does (DataAnnotations into ModelState), then posts it.</summary>
    Private Shared Function PostContact(name As String, address As String, message As String) As ViewResult
        Dim controller As New PortalLBController()
        ' Setting the context before binding lets the binder's errors go into this controller's
        ' ModelState, which the action then reads.
        controller.ControllerContext = New ControllerContext(New FakeHttpContext(url:="http://127.0.0.1:8002/PortalLB/GetContactUsContent"), New RouteData(), controller)
        Dim form As New NameValueCollection From {{"Name", name}, {"EmailAddress", address}, {"Message", message}}
        ' The form keys have no "email." prefix, so FallbackToEmptyPrefix lets the binder fall
        ' back to the bare property names.
        Dim binding As New ModelBindingContext With {
            .ModelMetadata = ModelMetadataProviders.Current.GetMetadataForType(Nothing, GetType(EmailMessage)),
            .ModelName = "email", .FallbackToEmptyPrefix = True, .ModelState = controller.ModelState,
            .ValueProvider = New NameValueCollectionValueProvider(form, CultureInfo.InvariantCulture)}
        ' DefaultModelBinder runs the DataAnnotations validation of EmailMessage while binding and
        ' records any failures in the controller's ModelState.
        Dim email = DirectCast(New DefaultModelBinder().BindModel(controller.ControllerContext, binding), EmailMessage)
        Return DirectCast(controller.GetContactUsContent(email, "lb.css"), ViewResult)
    End Function

End Class
