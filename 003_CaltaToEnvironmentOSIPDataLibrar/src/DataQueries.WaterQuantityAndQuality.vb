Imports System.Net
Imports System.IO
Imports System.Xml.Linq
Imports System.Xml
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.LetterMap
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AreaWatershed
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.PointLocation
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Trends

Partial Public Class DataQueries

#Region "KI Services"

#Region "Water Quantity Service"

    ''' <summary>
    ''' Get a Water Quantity Sensor by its ID
    ''' </summary>
    ''' <param name="sensorId">The id of the sensor you are looking for.</param>
    ''' <returns>A Water Quantity Sensor or nothing</returns>
    Public Function GetWaterQuantitySensor(ByVal sensorId As Integer) As CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Sensor

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.WaterQuantityEntities(_WaterQuantityService)
        Dim entityResult As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Sensor) = (From s In context.Sensors
                                            Where s.Id = sensorId).ToList()

        ' Returns Nothing when no sensor has this id.
        Return entityResult.FirstOrDefault

    End Function

    ''' <summary>
    ''' Get a count of all the records with the provided parameters
    ''' </summary>
    ''' <param name="stationKey">The station key to look for</param>
    ''' <param name="parameterKey">The parameter key to look for</param>
    ''' <param name="sensorKey">The sensor key to look for</param>
    ''' <param name="startDate">The starting date to look from</param>
    ''' <param name="endDate">The ending date to look to</param>
    ''' <returns>A count of the records</returns>
    Public Function GetWaterQuantityMeasurementsCount(ByVal stationKey As Integer, ByVal parameterKey As Integer, ByVal sensorKey As Integer, ByVal startDate As Date, ByVal endDate As Date) As Integer

        ' The key carries every argument, down to the tick of each date, so two ranges that differ
        ' by any amount never share an entry.
        Dim cacheKey As String = "GetWQMeasurementsCount_" & stationKey & "_" & parameterKey & "_" & sensorKey & "_S" & startDate.Ticks & "_E" & endDate.Ticks
        If (Not (_ServerCache(cacheKey) Is Nothing)) Then
            Return CInt(_ServerCache(cacheKey))
        End If

        ' The "s" format writes the sortable pattern yyyy-MM-ddTHH:mm:ss with no offset, wrapped
        ' in the OData datetime'...' literal form.
        Dim filter As String = "stationKey=" & stationKey & "&parameterKey=" & parameterKey & "&sensorKey=" & sensorKey & "&from=datetime'" & startDate.ToString("s") & "'&to=datetime'" & endDate.ToString("s") & "'"

        Dim requestUriBuilder As New UriBuilder(_WaterQuantityService)
        requestUriBuilder.Path &= "/GetMeasurementsCount"
        requestUriBuilder.Query = filter

        ' Create the URL, request, and response objects to return the latest info.
        Dim request As HttpWebRequest = HttpWebRequest.Create(requestUriBuilder.Uri)
        request.Accept = "*/*"
        request.Method = "GET"

        ' Grab the 'measurements' from the xml document prevent the XDocument.Load error on light XML.
        Dim root As XElement
        Using webResponse As WebResponse = request.GetResponse()
            Using responseString As Stream = webResponse.GetResponseStream()
                Using reader As XmlReader = XmlReader.Create(responseString)
                    root = XElement.Load(reader)
                End Using
            End Using
        End Using

        Dim count As Integer
        ' The count may come back as the text of the first child or as the root's own text, so
        ' both shapes are accepted. CInt throws if that text is not numeric.
        If (root.Elements().Count > 0) Then
            count = CInt(root.Elements().First.Value)
        Else
            count = CInt(root.Value)
        End If

        _ServerCache.Insert(cacheKey, count, Nothing, Now.AddMinutes(30), System.Web.Caching.Cache.NoSlidingExpiration)

        Return count

    End Function

    ''' <summary>
    ''' Get a Page of Measurements from the Water Quantity Database
    ''' </summary>
    ''' <param name="stationKey">The station to limit the search to</param>
    ''' <param name="parameterKey">The parameter to limit the search to</param>
    ''' <param name="sensorKey">The sensor to limit the search to</param>
    ''' <param name="startDate">The start date to look for readings after</param>
    ''' <param name="endDate">The end date to look for readings up to</param>
    ''' <param name="page">Get a paged set of values that start at page 1</param>
    ''' <param name="pageSize">The number of records to return</param>
    Public Function GetPagedWaterQuantityMeasurements(ByVal stationKey As Integer, ByVal parameterKey As Integer, ByVal sensorKey As Integer, ByVal startDate As Date, ByVal endDate As Date, ByVal page As Integer, ByVal pageSize As Integer) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Measurement)

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.WaterQuantityEntities(_WaterQuantityService)

        Dim filter As String = "stationKey=" & stationKey & "&parameterKey=" & parameterKey & "&sensorKey=" & sensorKey & "&from=datetime'" & startDate.ToString("s") & "'&to=datetime'" & endDate.ToString("s") & "'"

        ' Pages start at 1: page 3 with pageSize 50 gives $skip=100 and $top=50. A page below 1
        ' gives a negative skip. Ordering by ReadingDate keeps page boundaries stable between
        ' calls.
        Dim options As String = filter & "&$orderby=ReadingDate&$skip=" & ((page - 1) * pageSize) & "&$top=" & pageSize

        Dim requestUriBuilder As New UriBuilder(_WaterQuantityService)
        requestUriBuilder.Path &= "/GetMeasurements"
        requestUriBuilder.Query = options

        Dim entityResult As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Measurement) = context.Execute(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Measurement)(requestUriBuilder.Uri).ToList

        Return entityResult

    End Function

    ''' <summary>
    ''' Get a list of Measurements from the Water Quantity Database for charting
    ''' </summary>
    ''' <param name="stationKey">The station to limit the search to</param>
    ''' <param name="parameterKey">The parameter to limit the search to</param>
    ''' <param name="sensorKey">The sensor to limit the search to</param>
    ''' <param name="startDate">The start date to look for readings after</param>
    ''' <param name="endDate">The end date to look for readings up to</param>
    Public Function GetWaterQuantityMeasurements(ByVal stationKey As Integer, ByVal parameterKey As Integer, ByVal sensorKey As Integer, ByVal startDate As Date, ByVal endDate As Date, ByVal totalCount As Integer) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Measurement)

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.WaterQuantityEntities(_WaterQuantityService)

        ' totalCount is not part of the key, so a cached list is returned whatever totalCount the
        ' caller passes.
        Dim cacheKey As String = "GetWQMeasurements_" & stationKey & "_" & parameterKey & "_" & sensorKey & "_S" & startDate.Ticks & "_E" & endDate.Ticks
        Dim entityResult As New List(Of WaterQuantity.Measurement)
        If (Not (_ServerCache(cacheKey) Is Nothing)) Then
            ' The cached list object itself is handed back, so a caller that changes it changes
            ' what later callers receive.
            entityResult = _ServerCache(cacheKey)
            Return entityResult
        End If


        Dim filter As String = "stationKey=" & stationKey & "&parameterKey=" & parameterKey & "&sensorKey=" & sensorKey & "&from=datetime'" & startDate.ToString("s") & "'&to=datetime'" & endDate.ToString("s") & "'"

        ' A totalCount of zero or less makes no request, and the empty list is then cached like
        ' any other result.
        If (totalCount > 0) Then

            entityResult = New List(Of WaterQuantity.Measurement)
            ' Results are fetched in blocks of 20000: a totalCount of 45000 gives Ceiling(2.25) =
            ' 3 requests, at skips 0, 20000 and 40000.
            Dim recPerPage As Integer = 20000
            Dim totalPage As Integer = CInt(Math.Ceiling(totalCount / recPerPage))
            Dim i As Integer
            For i = 0 To totalPage - 1

                Dim options As String = filter & "&$orderby=ReadingDate&$skip=" & (i * recPerPage) & "&$top=" & (recPerPage)

                Dim requestUriBuilder As New UriBuilder(_WaterQuantityService)
                requestUriBuilder.Path &= "/GetMeasurements"
                requestUriBuilder.Query = options

                ' Each block is a separate call, and every block is held in memory until the whole
                ' list is built and cached.
                Dim entitiesResult As List(Of WaterQuantity.Measurement) = context.Execute(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.Measurement)(requestUriBuilder.Uri).ToList
                entityResult.AddRange(entitiesResult)

            Next

        End If

        _ServerCache.Insert(cacheKey, entityResult, Nothing, Now.AddHours(3), System.Web.Caching.Cache.NoSlidingExpiration)

        Return entityResult

    End Function

    ''' <summary>
    ''' Get average measurement for the parameter and sensor
    ''' </summary>
    ''' <param name="stationKey">The station to limit the search to</param>
    ''' <param name="parameterKey">The parameter to limit the search to</param>
    ''' <param name="sensorKey">The sensor to limit the search to</param>
    ''' <param name="startDate">The start date to look for readings after</param>
    ''' <param name="endDate">The end date to look for readings up to</param>
    Public Function GetWaterQuantityAverageMeasurements(ByVal stationKey As Integer, ByVal parameterKey As Integer, ByVal sensorKey As Integer, ByVal startDate As System.Nullable(Of DateTime), ByVal endDate As System.Nullable(Of DateTime)) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.NRTDailyAverage)

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity.WaterQuantityEntities(_WaterQuantityService)
        ' Station, parameter and sensor always filter the query. The date bounds below are added
        ' only when supplied.
        Dim query As IQueryable(Of WaterQuantity.NRTDailyAverage) = From m In context.NRTDailyAverages
                                        Where m.StationKey = stationKey And m.ParameterKey = parameterKey And m.SensorKey = sensorKey
                                        Select m
        ' A missing start or end leaves that side open. Both bounds are inclusive.
        If (startDate.HasValue) Then
            query = From m In query
                    Where m.Date >= startDate.Value
        End If

        If (endDate.HasValue) Then
            query = From m In query
                    Where m.Date <= endDate.Value
        End If

        ' Sorting by date is applied last, so it covers whichever date filters were added.
        Dim entityResult As List(Of WaterQuantity.NRTDailyAverage) = (From m In query
                                        Order By m.Date).ToList()

        Return entityResult

    End Function

#End Region

#Region "Water Quality Service"

    ''' <summary>
    ''' Get a Water Quality Station from the Station Number
    ''' </summary>
    ''' <param name="stationNo">The CALTATO Station No</param>
    ''' <returns>A Water Quality Station</returns>
    Public Function GetWaterQualityStation(ByVal stationNo As String) As CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.Station

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityAwicDataset(_WaterQualityService)
        ' Single quotes are doubled to escape them inside the OData string literal, and Nothing is
        ' treated as an empty station number. Only the first matching station is returned, or
        ' Nothing if none match.
        Dim entityResult As CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.Station = context.Stations.AddQueryOption("$filter", "StationNo eq '" & If(stationNo, "").Replace("'", "''") & "'").FirstOrDefault

        Return entityResult

    End Function

    ''' <summary>
    ''' Get a Historical List of Water Quality Index Values for a Station
    ''' </summary>
    ''' <param name="stationNo">The stations number to get the WQI for</param>
    Public Function GetWaterQualityIndexHistoryForStation(ByVal stationNo As String) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityRecord)

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityAwicDataset(_WaterQualityService)

        'Check if cache exists before hitting db
        Dim cacheKey As String = "GetWQIHistory_" & stationNo
        Dim entityResult As New List(Of WaterQualityService.WaterQualityRecord)
        If (Not (_ServerCache(cacheKey) Is Nothing)) Then
            entityResult = _ServerCache(cacheKey)
            Return entityResult
        End If

        entityResult = (From w In context.WaterQualityRecords
                                       Where w.StationNo = stationNo
                                       ).ToList()

        _ServerCache.Insert(cacheKey, entityResult, Nothing, Now.AddHours(3), System.Web.Caching.Cache.NoSlidingExpiration)

        Return entityResult

    End Function

    ''' <summary>
    ''' Get a list of Water Quality Ratings
    ''' </summary>
    Public Function GetWaterQualityRatings() As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityRating)

        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityAwicDataset(_WaterQualityService)


        Dim entityResult As New List(Of WaterQualityService.WaterQualityRating)
        ' The ratings live under one fixed key shared by every caller.
        If (Not (_ServerCache("GetWaterQualityRatings") Is Nothing)) Then
            entityResult = _ServerCache("GetWaterQualityRatings")
            Return entityResult
        End If

        ' Sorting by MinValue gives the ratings in ascending order of their lower bound.
        entityResult = (From r In context.WaterQualityRatings
                                    Order By r.MinValue
                                        ).ToList()

        _ServerCache.Insert("GetWaterQualityRatings", entityResult, Nothing, Now.AddHours(3), System.Web.Caching.Cache.NoSlidingExpiration)

        Return entityResult

    End Function

    ''' <summary>
    ''' Get all site values for a specific variable
    ''' </summary>
    ''' <returns>List of WaterQualityValues</returns>
    Public Function GetWaterQualityByRiverStationAndVariable(ByVal stationNo As String, ByVal variable As String) As List(Of Objects.WaterQualityValue)
        Dim context As New CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService.WaterQualityAwicDataset(_WaterQualityService)

        Dim requestUriBuilder As New UriBuilder(_WaterQualityService)
        requestUriBuilder.Path &= "/RiverSamples"
        ' contains matches any station number that contains the given text, so a partial number
        ' can return samples from several stations. $select limits each row to SampleDate and the
        ' requested column.
        requestUriBuilder.Query = "$filter=contains(StationNo,'" & If(stationNo, "").Replace("'", "''") & "')&$select=SampleDate," & variable

        Dim entityResult As List(Of RiverSample) = context.Execute(Of RiverSample)(requestUriBuilder.Uri).ToList

        Dim result As New List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.WaterQualityValue)
        For Each r As RiverSample In entityResult

            Dim wqv As New Objects.WaterQualityValue
            wqv.SampleDate = r.SampleDate.DateTime
            ' The value is read from the column named by variable, the same name that was passed
            ' to $select.
            wqv.Value = r.GetValue(Of Nullable(Of Decimal))(variable)
            result.Add(wqv)

        Next


        Return result

    End Function

#End Region

#End Region

End Class
