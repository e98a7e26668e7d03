Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Imports WQn = CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity

''' <summary>
''' The water quality and water quantity dataset views of 001: each provider's GetData
''' with the view filters of its seed rows (stubs/data/metadata-views-water.sql on the main seed's
''' water datasets 4-11, the ones DetailsRedirect reaches for WA5, WA6, WA9/WA15 and WA10), against
''' the stand-in server of tests/app.config (stubs/data/waterquantity and waterquality).
''' </summary>
Public Class WaterDatasetTests

    ''' <summary>
    ''' The shared constructor calls KeepTestConfiguration once, before the first test of this class
    ''' creates a metadata context or a provider.
    ''' </summary>
    Shared Sub New()
        KeepTestConfiguration()
    End Sub

    ''' <summary>The view filters of a dataset view in the metadata database, then the pairs given (which replace same-named ones, as a query string does).</summary>
    Private Shared Function Filters(datasetViewId As Integer, ParamArray pairs As String()) As List(Of Parameter)
        ' ToList ends the database query before the projection, so each Parameter is built in
        ' memory, and the result is a plain List that the loop below can edit with RemoveAll and
        ' Add.
        Dim list = New MetadataDataContext().ViewFilters.Where(Function(f) f.DatasetViewID = datasetViewId).ToList().Select(Function(f) New Parameter(f.Field, f.Value)).ToList()
        ' The pairs are read as name, value, name, value. Stepping by 2 up to Length - 2 takes
        ' each complete pair: with {"Page", "3"} only i = 0 runs. A lone trailing name is ignored,
        ' and no pairs means no passes.
        For i = 0 To pairs.Length - 2 Step 2
            Dim name = pairs(i)
            ' Every seeded parameter of that name is dropped first, so a pair replaces the filter
            ' instead of adding a second value. Filters(5, "Page", "3") ends with a single Page
            ' parameter.
            list.RemoveAll(Function(p) p.Name = name)
            list.Add(New Parameter(name, pairs(i + 1)))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Each view of datasets 4 through 11 must resolve through the mapping file to a provider that
    ''' accepts the view's own seeded filters and returns data.
    ''' </summary>
    <Fact>
    Public Sub EveryViewOfTheWaterDatasetsHasAProviderThatTakesItsFilters()
        ' The map is keyed by the View attribute and holds the ProviderType string. ToDictionary
        ' throws if a view name appears twice in the file. The path is relative to the run's
        ' working directory.
        Dim mappings = XDocument.Load("../../../../001_CaltaToEnvironmentOSIPDataLibrar/src/ViewToProviderMapping.xml").Root.Elements("Mapping").ToDictionary(Function(m) m.@View, Function(m) m.@ProviderType)
        Dim views = New MetadataDataContext().DatasetViews.Where(Function(dv) dv.DatasetID >= 4 AndAlso dv.DatasetID <= 11).ToList()

        ' The count pins the seeded views in that dataset range. Adding or removing one there
        ' changes it.
        Assert.Equal(18, views.Count)
        For Each dv In views
            ' The lookup key is the ViewName that ViewModel computes from the DatasetView, not a
            ' name stored here.
            Dim name = New ViewModel With {.DatasetView = dv}.ViewName
            ' mappings(name) throws if the view has no mapping. GetType with True throws on an
            ' unknown type name instead of returning Nothing, and it searches only the assembly
            ' that defines IDataProvider.
            Dim provider = DirectCast(Activator.CreateInstance(GetType(IDataProvider).Assembly.GetType(mappings(name), True)), IDataProvider)
            Dim message As String = Nothing
            Dim parameters = Filters(dv.DatasetViewID)
            ' ValidateParameters fills message through its ByRef argument. The message is joined
            ' to the view name in the assertion text, so a failure shows which view failed and
            ' why.
            Assert.True(provider.ValidateParameters(parameters, message), name & ": " & message)
            Assert.NotNull(provider.GetData(parameters))
        Next
    End Sub

    <Fact>
    Public Sub MeasurementsGridPagesAreSlicesOfTheWholeListInReadingDateOrder()
        Dim whole = DirectCast(New WaterQuantityMeasurementsProvider().GetData(Filters(5)), StationWaterQuantity(Of WQn.Measurement))
        Dim page = DirectCast(New WaterQuantityMeasurementsProvider().GetData(Filters(5, "Page", "3")), StationWaterQuantity(Of WQn.Measurement))

        Assert.Equal("07DA001", whole.Station.Number)
        Assert.Equal("Water Flow", whole.Parameter.Name)
        ' More than 45 readings guarantees that a third page of 15 exists for the slice check
        ' below.
        Assert.True(whole.TotalCount > 45)
        ' Without a Page parameter the provider returns every measurement, so the list length
        ' equals TotalCount.
        Assert.Equal(whole.TotalCount, whole.Measurements.Count)
        Assert.Equal(whole.Measurements.Select(Function(m) m.ReadingDate).OrderBy(Function(d) d), whole.Measurements.Select(Function(m) m.ReadingDate))
        ' Distinct keys rule out repeated readings, so comparing keys below compares positions in
        ' the list.
        Assert.Equal(whole.TotalCount, whole.Measurements.Select(Function(m) m.Key).Distinct().Count())
        ' At 15 per page, page 3 is Skip(30).Take(15): the 31st through 45th readings of the whole
        ' list.
        Assert.Equal(whole.Measurements.Skip(30).Take(15).Select(Function(m) m.Key), page.Measurements.Select(Function(m) m.Key))
    End Sub

    <Fact>
    Public Sub MeasurementsOfADateRangeRunToTheEndOfItsLastDay()
        Dim all = DirectCast(New WaterQuantityMeasurementsProvider().GetData(Filters(6)), StationWaterQuantity(Of WQn.Measurement))
        ' The reading's time is dropped, so the same calendar day is both the start and the end of
        ' the range below.
        Dim day = all.Measurements(40).ReadingDate.Date
        Dim one = DirectCast(New WaterQuantityMeasurementsProvider().GetData(Filters(6, "StartDate", day.ToString("yyyy-MM-dd"), "EndDate", day.ToString("yyyy-MM-dd"), "Page", "2")), StationWaterQuantity(Of WQn.Measurement))

        ' 24 readings fall in that single day. Page 1 holds 15 of them and page 2 the remaining 24
        ' - 15 = 9.
        Assert.Equal(24, one.TotalCount)
        Assert.Equal(9, one.Measurements.Count)
        ' The last reading is at 23:00 on that day. This shows the end date takes in its whole day
        ' instead of stopping at midnight.
        Assert.Equal(day.AddHours(23), one.Measurements.Last().ReadingDate)
    End Sub

    <Fact>
    Public Sub DailyAveragesAreOnePerDayWithinTheDates()
        Dim all = DirectCast(New WaterQuantityDailyAverageMeasurementsProvider().GetData(Filters(5001)), StationWaterQuantity(Of WQn.NRTDailyAverage))
        ' The 11th and 20th daily averages give the range bounds, and both bounds are included.
        Dim start = all.Measurements(10).Date, [end] = all.Measurements(19).Date
        Dim some = DirectCast(New WaterQuantityDailyAverageMeasurementsProvider().GetData(Filters(5001, "StartDate", start.ToString("yyyy-MM-dd"), "EndDate", [end].ToString("yyyy-MM-dd"))), StationWaterQuantity(Of WQn.NRTDailyAverage))

        Assert.Equal("07DA008", all.Station.Number)
        ' The dates of all averages, without their time parts, deduplicated and sorted, must equal
        ' the list itself. That holds only if every entry is at midnight, no day repeats, and the
        ' days ascend.
        Assert.Equal(all.Measurements.Select(Function(m) m.Date.Date).Distinct().OrderBy(Function(d) d), all.Measurements.Select(Function(m) m.Date))
        ' An inclusive range from the 11th to the 20th day gives exactly the ten averages
        ' Skip(10).Take(10).
        Assert.Equal(all.Measurements.Skip(10).Take(10).Select(Function(m) m.Value), some.Measurements.Select(Function(m) m.Value))
    End Sub

    <Fact>
    Public Sub RiverVariableSamplesComeWithTheirDatesInOrder()
        ' The variable is chosen by its field name. The display name comes back with a space
        ' inserted.
        Dim data = DirectCast(New WaterQualityVariableDataProvider().GetData(Filters(9, "Variable", "ArsenicDissolved")), StationWaterQuality)

        Assert.Equal("ATHABASCA RIVER AT OLD FORT", data.StationName)
        Assert.Equal("Arsenic Dissolved", data.VariableName)
        Assert.Equal("mg/L", data.Unit)
        Assert.Equal(24, data.Values.Count)
        Assert.All(data.Values, Sub(v) Assert.True(v.Value.HasValue))
        Assert.Equal(New Date(2011, 2, 19, 10, 30, 0), data.Values.First().SampleDate)
        Assert.Equal(data.Values.Select(Function(v) v.SampleDate).OrderBy(Function(d) d), data.Values.Select(Function(v) v.SampleDate))
    End Sub

    <Fact>
    Public Sub LakeVariableDefaultsToTheFirstOfTheLakeList()
        ' View 8's filters name no variable, so the provider falls back to the first entry of the
        ' lake variable list.
        Dim data = DirectCast(New WaterQualityVariableDataProvider().GetData(Filters(8)), StationWaterQuality)

        Assert.Equal("KEARL LAKE AT DEEPEST POINT", data.StationName)
        Assert.Equal("Ammonia (NH3-N)", data.VariableName)
        Assert.Equal(18, data.Values.Count)
    End Sub

    <Fact>
    Public Sub VariableListsNameColumnsOfTheirSampleType()
        Dim river = DirectCast(New WaterQualityVariableFilterProvider().GetData(Filters(5004, "Variable", "Cyanide")), ValueList(Of WaterQualityVariable))
        Dim lake = DirectCast(New WaterQualityVariableFilterProvider().GetData(Filters(5002)), ValueList(Of WaterQualityVariable))

        Assert.Equal(41, river.Items.Count)
        ' Each item's FieldName must be a real property of the service's RiverSample type, and
        ' each lake item must be a property of LakeSample.
        Assert.All(river.Items, Sub(v) Assert.NotNull(GetType(ixdelia.osip.data.WaterQualityService.RiverSample).GetProperty(v.FieldName)))
        Assert.All(lake.Items, Sub(v) Assert.NotNull(GetType(ixdelia.osip.data.WaterQualityService.LakeSample).GetProperty(v.FieldName)))
        Assert.Equal("Cyanide", river.SelectedValue.DisplayName)
        ' No Variable was given for the lake list, so nothing is selected.
        Assert.Null(lake.SelectedValue)
        Dim message As String = Nothing
        ' Overriding StationType with a value that is neither river nor lake makes validation fail
        ' and set this message.
        Assert.False(New WaterQualityVariableFilterProvider().ValidateParameters(Filters(5002, "StationType", "sea"), message))
        Assert.Equal("Invalid station type specified.", message)
    End Sub

    <Fact>
    Public Sub IndexHistoryOfTheStationBeforeTheSlashWithRatingsInOrder()
        ' Only the part of StationNo before the slash is used as the station number, as the
        ' per-record check shows.
        Dim history = DirectCast(New WaterQualityIndexHistoryProvider().GetData(Filters(5009, "StationNo", "AB07CC0030 / upstream", "Index", "Metals")), StationWaterQualityIndexHistory)

        Assert.Equal("ATHABASCA RIVER UPSTREAM OF FORT MCMURRAY", history.StationName)
        Assert.Equal(6, history.Records.Count)
        Assert.All(history.Records, Sub(r) Assert.Equal("AB07CC0030", r.StationNo))
        Assert.Equal({"P", "M", "F", "G", "E"}, history.Ratings.Select(Function(r) r.Code))
        Assert.True(history.IndiciesToShow.ShowMetalsIndex)
        Assert.False(history.IndiciesToShow.ShowBacterialIndex)
        Dim message As String = Nothing
        ' View 5008's seeded filters carry no usable station number, so validation fails with this
        ' message.
        Assert.False(New WaterQualityIndexHistoryProvider().ValidateParameters(Filters(5008), message))
        Assert.Equal("No Station Number specified", message)
    End Sub

    <Fact>
    Public Sub IndexFilterShowsTheBacterialIndexUnlessOthersAreChosen()
        Dim plain = DirectCast(New WaterQualityIndexFilterProvider().GetData(Filters(5006)), WaterQualityIndexFilter)
        ' The filter is built directly, without view filters. Both Index parameters are kept, and
        ' each turns on its own index.
        Dim chosen = DirectCast(New WaterQualityIndexFilterProvider().GetData({New Parameter("Index", "WaterQuality"), New Parameter("Index", "Pesticide")}.ToList()), WaterQualityIndexFilter)

        ' With no Index chosen, only the bacterial index is shown.
        Assert.Equal({False, True, False, False, False}, {plain.ShowWaterQualityIndex, plain.ShowBacterialIndex, plain.ShowMetalsIndex, plain.ShowNutrientIndex, plain.ShowPesticideIndex})
        ' Choosing indices turns the bacterial default off and shows only the chosen ones.
        Assert.Equal({True, False, False, False, True}, {chosen.ShowWaterQualityIndex, chosen.ShowBacterialIndex, chosen.ShowMetalsIndex, chosen.ShowNutrientIndex, chosen.ShowPesticideIndex})
    End Sub
End Class
