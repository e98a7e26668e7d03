Imports System.Configuration
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.Routing
Imports ixdelia.osip.lightboxserver
Imports ixdelia.osip.lightboxserver.areas.moduledata.controllers
Imports ixdelia.osip.lightboxserver.lightboxcontrollers
Imports WQn = ixdelia.osip.data.WaterQuantity

''' <summary>
''' The 002 jobs on the air quality archive, AQHI and water quantity services, run through the
''' controllers against the stand-in server of tests/app.config and its data under stubs/data/aqarchive,
''' aqhi and waterquantity (readings relative to the day the stand-in started), with 002's
''' Data/FrameworkValues.xml.
''' </summary>
Public Class AirWaterQuantityTests

    <Fact>
    Public Sub ArchiveStationNameAndAllIdNamesInNameOrder()
        Dim controller As New AirQualityArchiveController()

        Assert.Equal("Fort McKay", controller.GetStationName(1071).Data)
        ' The list holds objects of a type the test does not name, so Name and Id are read late
        ' bound; the names must come back sorted by name.
        Dim names = DirectCast(controller.GetAllStationIdNames().Data, List(Of Object))
        Assert.Equal({"Athabasca Valley", "Fort Chipewyan", "Fort McKay", "Mannix"}, names.Select(Function(n) CStr(n.Name)))
        ' The second entry in name order must carry 1070, so each id stays paired with its name
        ' after sorting.
        Assert.Equal(1070, CInt(names(1).Id))
    End Sub

    <Fact>
    Public Sub WaterQuantityStationIsARiverAndTheAthabascaException()
        Dim controller As New WaterQuantityController()
        ' GetStations returns a single WaterQuantity in its Data for both stations asked here, not
        ' a list.
        Dim station = DirectCast(controller.GetStations(101, 1).Data, WaterQuantity)

        Assert.Equal("ATHABASCA RIVER BELOW FORT MCMURRAY", station.Name)
        Assert.Equal("07DA001", station.Number)
        Assert.Equal(WaterBodyType.River, station.WaterType)
        Assert.True(station.IsAthabascaException)
        Dim lake = DirectCast(controller.GetStations(105, 0).Data, WaterQuantity)
        Assert.Equal(WaterBodyType.Lake, lake.WaterType)
        Assert.False(lake.IsAthabascaException)
    End Sub

    <Fact>
    Public Sub WaterQuantityStationNamesAreCutTo53Characters()
        ' Station 102's name is cut to its first 53 characters and so ends mid-word, while station
        ' 101's shorter name comes back whole.
        Assert.Equal("MUSKEG RIVER NEAR FORT MACKAY ABOVE THE JACKPINE CREE", New WaterQuantityController().GetStationName(102).Data)
        Assert.Equal("ATHABASCA RIVER BELOW FORT MCMURRAY", New WaterQuantityController().GetStationName(101).Data)
    End Sub

    ''' <summary>
    ''' The stand-in's Athabasca flow falls from 1.1 to 0.75 of its seasonal normal over the three
    ''' months, and FrameworkValues.xml rates 0.6 to 0.9 of that normal Yellow: the newest reading
    ''' is Yellow, the oldest would be Green, and unread thresholds (0) would make any flow Green.
    ''' </summary>
    <Fact>
    Public Sub StationIndexRatesTheNewestFlowAgainstThisWeeksThresholds()
        ' WithSite lets ~/ paths resolve to 002's site folder; Single also fails the test unless
        ' exactly one index comes back.
        Dim index = DirectCast(WithSite(New WaterQuantityController()).GetStationIndex(101).Data, List(Of WaterQuantityIndex)).Single()

        ' The expected flow is read straight from the water quantity service named in the app
        ' settings: station key 1, parameter key 2, the newest reading not after today, which the
        ' controller must report as station 101's current flow.
        Dim context As New WQn.WaterQuantityEntities(New Uri(ConfigurationManager.AppSettings("waterQuantityDataService")))
        Dim newest = (From m In context.Measurements
                      Where m.StationKey = CShort(1) AndAlso m.ParameterKey = CShort(2) AndAlso m.ReadingDate <= Date.Today
                      Order By m.ReadingDate Descending).First()
        Assert.Equal("101", index.StationId)
        Assert.Equal(newest.Value, index.CurrentFlow)
        Assert.Equal("Yellow", index.WaterQuantityIndexRatingCode)
    End Sub

    <Fact>
    Public Sub StationIndexOfALakeHasNoFlowAndNoRating()
        Dim index = DirectCast(WithSite(New WaterQuantityController()).GetStationIndex(104).Data, List(Of WaterQuantityIndex)).Single()

        Assert.Equal("104", index.StationId)
        ' A lake gives no current flow and an empty rating code, not Nothing.
        Assert.Null(index.CurrentFlow)
        Assert.Equal("", index.WaterQuantityIndexRatingCode)
    End Sub

    <Fact>
    Public Sub ChemicalMeasurementsAreTheStationsLatestCurrentReadingsWithoutTheAQI()
        Dim view = DirectCast(New AirQualityLBController().ChemicalMeasurements("lightbox.css", "Fort McKay", "current", 1071), ViewResult)
        Dim model = DirectCast(view.Model, ChemicalMeasurementModel)

        Assert.Equal("current", view.ViewData("type"))
        Assert.Equal("Fort McKay", view.ViewData("stationName"))
        ' The AQHI comes first and then the four pollutants, all stamped with the model's one
        ' timestamp.
        Assert.Equal({"Air Quality Health Index", "Nitrogen Dioxide", "Ozone", "Fine Particulate Matter", "Sulphur Dioxide"}, model.ChemicalMeasurements.Select(Function(m) m.ParameterName))
        Assert.All(model.ChemicalMeasurements, Sub(m) Assert.Equal(model.DateTimeStamp, m.ReadingDate))
        ' Index 1 is Nitrogen Dioxide, whose objective, units and decimal count come along with
        ' its reading.
        Dim no2 = model.ChemicalMeasurements(1)
        Assert.Equal(159D, no2.Objective)
        Assert.Equal("ppb", no2.Units)
        Assert.Equal(1, no2.Decimals)
    End Sub

    <Fact>
    Public Sub ChemicalMeasurementsFallBackToTheArchiveWhenTheStationHasNoCurrentReadings()
        ' Station 1070 is asked for as "current" under the name Anzac; since it has no current
        ' readings the controller answers from the archive, reports the type as Archive and
        ' replaces the given name with the archive's name for 1070.
        Dim view = DirectCast(New AirQualityLBController().ChemicalMeasurements("lightbox.css", "Anzac", "current", 1070), ViewResult)
        Dim model = DirectCast(view.Model, ChemicalMeasurementModel)

        Assert.Equal("Archive", view.ViewData("type"))
        Assert.Equal("Fort Chipewyan", view.ViewData("stationName"))
        ' The archive timestamp has no time of day, and every measurement shares it.
        Assert.Equal(TimeSpan.Zero, model.DateTimeStamp.TimeOfDay)
        Assert.All(model.ChemicalMeasurements, Sub(m) Assert.Equal(model.DateTimeStamp, m.ReadingDate))
        Assert.Equal({"Nitrogen Dioxide", "Ozone", "Sulphur Dioxide", "Hydrogen Sulphide", "Fine Particulate Matter"}, model.ChemicalMeasurements.Select(Function(m) m.ParameterName))
        Dim h2s = model.ChemicalMeasurements(3)
        Assert.Equal(10D, h2s.Objective)
        Assert.Equal("parts per billion", h2s.Units)
        ' Hydrogen Sulphide's units are the long form rather than "ppb", and it has no decimal
        ' count, so Decimals is Nothing rather than 0.
        Assert.Null(h2s.Decimals)
    End Sub

    ''' <summary>The controller with a request context whose Server.MapPath resolves "~/" to 002's site folder.</summary>
    Private Shared Function WithSite(Of T As Controller)(controller As T) As T
        controller.ControllerContext = New ControllerContext(New FakeHttpContext(site:="002_ixdeliaosiplightboxserver/src"), New RouteData(), controller)
        Return controller
    End Function

End Class
