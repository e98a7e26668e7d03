Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports ixdelia.osip.lightboxserver.areas.moduledata.controllers
Imports WQ = ixdelia.osip.data.WaterQualityService

''' <summary>
''' The jobs on the OData v4 services (water quality AWIC, species at risk), run through the
''' controllers against the stand-in server of tests/app.config and its data under stubs/data.
''' </summary>
Public Class WaterQualitySpeciesTests

    <Fact>
    Public Sub LakeStationIsTheInventoryLabelledWithTheStationNameAndLocation()
        Dim result = New WaterQualityController().GetLakeStation("AB07CE0100")

        Dim inventory = DirectCast(result.Data, WQ.SampleInventory)
        ' StationNo on the returned inventory carries the station's name, not its number.
        Assert.Equal("CHRISTINA LAKE NEAR CENTRE", inventory.StationNo)
        Assert.Equal(18, inventory.SampleCount)
        ' MostRecentSample is nullable. Value throws if the inventory has no sample date.
        Assert.Equal(2016, inventory.MostRecentSample.Value.Year)
    End Sub

    <Fact>
    Public Sub StationNamesLongerThan53CharactersAreCutTo52()
        Dim name = CStr(New WaterQualityController().GetStationName("AB07DD0105").Data)

        ' The expected text is exactly 52 characters long.
        Assert.Equal("ATHABASCA RIVER DOWNSTREAM OF THE FIREBAG RIVER CONF", name)
        ' A 27-character name comes back unchanged.
        Assert.Equal("ATHABASCA RIVER AT OLD FORT", CStr(New WaterQualityController().GetStationName("AB07DD0010").Data))
    End Sub

    <Fact>
    Public Sub RiverStationAndIndicesTakeTheLatestPeriod()
        Dim record = DirectCast(New WaterQualityController().GetRiverStation("AB07DD0010").Data, WQ.WaterQualityRecord)
        ' Of the station's periods, the one ending latest supplies the record and its rating.
        Assert.Equal(2017, record.PeriodEndYear)
        Assert.Equal("F", record.WaterQualityIndexRatingCode)

        Dim indices = DirectCast(New WaterQualityController().GetRiverIndices().Data, List(Of ixdelia.osip.lightboxserver.WaterQualityIndex))
        ' There is one entry per station, ordered by station id, each with its latest rating code.
        Assert.Equal({"AB07BE0010:G", "AB07CC0030:G", "AB07DD0010:F", "AB07DD0105:F", "AB07HF0010:E"},
                     indices.Select(Function(i) i.StationId & ":" & i.WaterQualityIndexRatingCode).ToArray())
    End Sub

    <Fact>
    Public Sub IndicesStationsDataSkipsPeriodsWithoutAnIndex()
        Dim records = DirectCast(New WaterQualityController().GetWaterQualityIndicesStationsData().Data, List(Of WQ.WaterQualityRecord))

        Assert.Equal(6, records.Count)
        ' AB07CE0005's 2016-17 period has no index yet, so its 2015-16 period is shown.
        Dim clearwater = records.Single(Function(r) r.StationNo = "AB07CE0005")
        ' The station name is read through the record's linked Station, not from the record
        ' itself.
        Assert.Equal(2016, clearwater.PeriodEndYear)
        Assert.Equal("CLEARWATER RIVER", clearwater.Station.StationName)
    End Sub

    <Fact>
    Public Sub SpeciesDetailsDefaultsToTrumpeterSwanWithItsLinksAndStatuses()
        ' An empty query string falls back to the default species.
        Dim view = SpeciesDetails(New NameValueCollection())

        Assert.Equal("SpeciesDetails", view.ViewName)
        Assert.Equal("Modal", view.MasterName)
        Dim model = DirectCast(view.Model, SpeciesAtRiskViewModel)
        Assert.Equal("Trumpeter Swan", model.SpeciesName)
        Assert.Equal(2015, model.SpeciesLatestPopulationYear)
        Assert.Equal(2370, model.SpeciesLatestPopulation)
        Assert.Equal("Not at Risk", model.SpeciesLatestCosewicStatus)
        Assert.False(String.IsNullOrEmpty(model.SpeciesIconSvgPath))
        ' The counts of the information, report and view, video and shape file link lists, in that
        ' order.
        Assert.Equal({2, 1, 1, 1}, {model.SpeciesInformationLinksData.Count, model.SpeciesReportAndViewLinksData.Count, model.SpeciesVideoLinksData.Count, model.SpeciesShapeFileLinksData.Count})
        ' Only group 1 status colours are loaded for a species with no herd.
        Assert.True(model.SpeciesPopulationStatusColourCodes.All(Function(s) s.GroupId = 1))
        Assert.Equal("Endangered", model.SpeciesPopulationStatusColourCodes.First().StatusName)
        ' No herd name was given, so no herd data is loaded.
        Assert.Null(model.SpeciesHerdData)
    End Sub

    <Fact>
    Public Sub SpeciesDetailsOfAHerdFillsTheHerdAndItsSpecies()
        ' Giving both names loads the species and the named herd together.
        Dim query As New NameValueCollection From {{"speciesName", "Woodland Caribou"}, {"herdName", "Red Earth"}}
        Dim model = DirectCast(SpeciesDetails(query).Model, SpeciesAtRiskViewModel)

        Assert.Equal("Woodland Caribou", model.SpeciesName)
        Assert.Equal("Red Earth", model.SpeciesHerdData.HerdName)
        Assert.Equal(2016, model.HerdLatestPopulationYear)
        Assert.Equal(172, model.HerdLatestPopulation)
        ' The herd status names must come in exactly this order.
        Assert.Equal({"Declining", "Stable", "Increasing"}, model.HerdPopulationStatusColourCodes.Select(Function(s) s.StatusName).ToArray())

        ' A herd without its species finds no species to show.
        Dim controller As New CaltaTo.Environment.OSIP.DataLibrary.Controllers.SpeciesAtriskController()
        ' The context carries only herdName, unlike the helper below, so the action has no species
        ' to look up.
        controller.ControllerContext = New ControllerContext(New FakeHttpContext(New NameValueCollection From {{"herdName", "Red Earth"}}), New RouteData(), controller)
        Assert.IsType(Of HttpNotFoundResult)(controller.SpeciesDetails())
    End Sub

    <Fact>
    Public Sub TailingsPondAreasIsItsViewOnTheModalMaster()
        ' The action is called without a controller context; it needs no request data.
        Dim view = DirectCast(New CaltaTo.Environment.OSIP.DataLibrary.Controllers.TailingsPondController().TailingsPondAreas(), ViewResult)

        Assert.Equal("TailingsPondAreas", view.ViewName)
        Assert.Equal("Modal", view.MasterName)
        ' The view is found by name at run time, so the test also checks that the matching page
        ' exists on disk, relative to the test base directory.
        Dim page = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../001_CaltaToEnvironmentOSIPDataLibrar/src/Views/TailingsPond/TailingsPondAreas.aspx")
        Assert.True(IO.File.Exists(page))
    End Sub

    ''' <summary>
    ''' Wires a FakeHttpContext carrying the query, so the action reads its parameters from the
    ''' request. The cast throws InvalidCastException if the action returns something other than a
    ''' view, such as not found.
    ''' </summary>
    Private Shared Function SpeciesDetails(query As NameValueCollection) As ViewResult
        Dim controller As New CaltaTo.Environment.OSIP.DataLibrary.Controllers.SpeciesAtriskController()
        controller.ControllerContext = New ControllerContext(New FakeHttpContext(query), New RouteData(), controller)
        Return DirectCast(controller.SpeciesDetails(), ViewResult)
    End Function

End Class
