' Reads air quality archive data from an OData service for a station: a single station record, a
' count of AQI measurements over an optional date range, one page of those measurements, or the
' whole range fetched in blocks. The constructor turns application settings into service addresses
' and takes the application's web cache. Count and full-history results are kept in that cache for
' 30 minutes under keys built from the arguments. Callers that want the full history first get the
' count from GetStationAQIHistoryCount and then pass it to GetStationAQIHistory, which uses it to
' decide how many blocks to request.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects


''' <summary>
''' Data queries class
''' </summary>
''' <remarks>
''' Descriptions should be arranged in the order that they appear in the Data Model
''' </remarks>
Partial Public Class DataQueries

    ''' <summary>
    ''' Base service addresses; each is set once in the constructor from application settings, and
    ''' the query methods add a path such as /GetMeasurements to them.
    ''' </summary>
    Private _AQHIService As Uri
    Private _WaterAllocationsAndUseService As Uri
    Private _WaterQuantityService As Uri
    Private _WaterQualityService As Uri
    Private _LandReclamationService As Uri
    Private _EnforcementsService As Uri
    Private _SpecifiedGasService As Uri
    ''' <summary>
    ''' Public array that the constructor fills with a fixed set of municipality codes; callers can
    ''' read or replace it.
    ''' </summary>
    Public OilSandsEMSMunicipalityCodes() As String

    Public Sub New()
        ' Each setting is passed straight to the Uri constructor, so a missing or malformed
        ' setting makes construction throw.
        Dim settings = Configuration.ConfigurationManager.AppSettings
        _OilSandsProjectsService = New Uri(settings("oilSandsApiDataService"))
        _LandReclamationService = New Uri(settings("landReclamationDataService"))
        _WaterQuantityService = New Uri(settings("waterQuantityDataService"))
        _EnforcementsService = New Uri(settings("enforcementsDataService"))
        _AQArchiveService = New Uri(settings("airQualityArchiveDataService"))
        _AQHIService = New Uri(settings("airQualityV2DataService"))
        _SpecifiedGasService = New Uri(settings("SpecifiedGasService"))
        _WaterQualityService = New Uri(settings("waterQualityDataService"))
        _WaterAllocationsAndUseService = New Uri(settings("WaterAllocationService"))
        ' HttpRuntime.Cache is shared by the whole application, so cached results made by one
        ' instance are seen by every other instance.
        _ServerCache = Web.HttpRuntime.Cache
        OilSandsEMSMunicipalityCodes = {"EDMNT", "COLKL", "MDOPR", "MD135", "MUNWB", "MD131", "COSTR", "MD090", "MD087"}
    End Sub


#Region "AQ Archive - Data Catalogue Queries"

    Public Function GetCASAStation(ByVal casaStationID As Integer) As CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive.Station

        ' ToList fetches every matching station, and FirstOrDefault then returns the first one, or
        ' Nothing when no station has the id.
        Dim context As New AQArchiveEntities(Me._AQArchiveService)
        Return (From s In context.Stations Where s.Id = casaStationID).ToList.FirstOrDefault

    End Function

#End Region


#Region "AQ Archive - Odata Service Queries"


    ''' <summary>
    ''' Gets the total count of measurements for the provided period using the odata service
    ''' </summary>
    Public Function GetStationAQIHistoryCount(ByVal stationId As Integer, ByVal startDate As Nullable(Of DateTime), ByVal endDate As Nullable(Of DateTime)) As Integer

        Dim context As New AQArchiveEntities(Me._AQArchiveService)

        ' First throws if the service has no parameter with short name AQI, so the count is never
        ' asked for without a key.
        Dim parameterKey As Int16 = (From p In context.Parameters Where p.ShortName = "AQI").ToList.First().Key

        ' Period, method and type are left empty, so none of them go into the cache key or the
        ' query string.
        Return GetAQArchiveMeasurementCount(startDate, endDate, stationId, parameterKey, String.Empty, String.Empty, _
                                            String.Empty)

    End Function
#End Region

#Region "Imported Functions"

    Private Function GetAQArchiveMeasurementCount(ByVal from As Nullable(Of DateTime), ByVal [to] As Nullable(Of DateTime), _
        ByVal stationId As Integer, ByVal parameterKey As Int16, ByVal periodId As String, ByVal methodId As String, _
        ByVal typeId As String) As Integer

        ' The key holds only the arguments that are set, so calls with the same station, parameter
        ' and filters share one cached count. For example, station 12 and key 3 with no dates give
        ' "GetAQArchiveMeasurementCount_12_3".
        Dim cacheKey As String = "GetAQArchiveMeasurementCount_" & stationId & "_" & parameterKey
        If from.HasValue Then cacheKey = cacheKey & "_F" & from.Value.Ticks
        If [to].HasValue Then cacheKey = cacheKey & "_T" & [to].Value.Ticks
        If Not String.IsNullOrEmpty(periodId) Then cacheKey = cacheKey & "_P" & periodId
        If Not String.IsNullOrEmpty(methodId) Then cacheKey = cacheKey & "_M" & methodId
        If Not String.IsNullOrEmpty(typeId) Then cacheKey = cacheKey & "_TY" & typeId

        If IsNothing(Me._ServerCache.Item(cacheKey)) = False Then
            Return Me._ServerCache(cacheKey)
        Else

            'Use the html web request to get the count
            Dim query As String = "stationId=" & stationId.ToString() & "&parameterKey=" & parameterKey
            ' The "s" format writes the date as yyyy-MM-ddTHH:mm:ss inside an OData datetime
            ' literal. String filters are placed in single quotes.
            If from.HasValue Then query = query & "&from=datetime'" & from.Value.ToString("s") & "'"
            If [to].HasValue Then query = query & "&to=datetime'" & [to].Value.ToString("s") & "'"
            If Not String.IsNullOrEmpty(periodId) Then query = query & "&periodId='" & periodId & "'"
            If Not String.IsNullOrEmpty(methodId) Then query = query & "&methodId='" & methodId & "'"
            If Not String.IsNullOrEmpty(typeId) Then query = query & "&typeId='" & typeId & "'"

            ' The path is extended rather than replaced, so any path already in the configured
            ' address is kept before /GetMeasurementsCount.
            Dim serviceUri As Uri = New UriBuilder(Me._AQArchiveService) With {.Path = .Path & "/GetMeasurementsCount", .Query = query}.Uri

            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(serviceUri)
            request.Accept = "*/*"
            request.Method = "GET"
            Dim colData As System.Xml.Linq.XElement
            Using webResponse As System.Net.WebResponse = request.GetResponse()
                Using response As System.IO.Stream = webResponse.GetResponseStream()
                    Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(response)
                        colData = System.Xml.Linq.XElement.Load(reader)
                    End Using
                End Using
            End Using
            Dim iReturn As Integer
            ' The count is read from the first child element when the response wraps it, or from
            ' the root text otherwise. It is then converted to Integer, which throws if the text
            ' is not a number.
            If colData.Elements.Count > 0 Then
                iReturn = colData.Elements.First.Value
            Else
                iReturn = colData.Value
            End If

            'Add to sever cache
            ' The entry has an absolute expiry of 30 minutes; TimeSpan.Zero means it has
            ' no sliding expiry.
            Me._ServerCache.Insert(cacheKey, iReturn, Nothing, Now.AddMinutes(30), TimeSpan.Zero)

            Return iReturn
        End If

    End Function
#End Region

    ''' <summary>
    ''' Returns one page of AQI measurements ordered by start time, with no caching. The page number
    ''' starts at 1.
    ''' </summary>
    Public Function GetPagedStationAQIHistory(ByVal stationId As Integer, ByVal startDate As Nullable(Of DateTime), ByVal endDate As Nullable(Of DateTime), _
                                              ByVal page As Integer, ByVal pageSize As Integer) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement)
        Dim context As New AQArchiveEntities(Me._AQArchiveService)

        Dim parameterKey As Int16 = (From p In context.Parameters Where p.ShortName = "AQI").ToList.First().Key

        Dim query As String = "parameterKey=" & parameterKey & "&stationId=" & stationId

        If startDate.HasValue Then query = query & "&from=datetime'" & startDate.Value.ToString("s") & "'"
        If endDate.HasValue Then query = query & "&to=datetime'" & endDate.Value.ToString("s") & "'"

        Dim serviceUri As New UriBuilder(Me._AQArchiveService)

        ''Collect the data, altering the start position according to paging and increasing that position by the page count
        Dim dataList As New List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement)

        ' The skip is (page - 1) * pageSize. For example, page 3 with a page size of 50 skips 100
        ' rows and takes the next 50.
        Dim pagedQuery As String = query & "&$orderby=StartDateTime&$skip=" & (page - 1) * pageSize & "&$top=" & pageSize
        serviceUri.Path &= "/GetMeasurements"
        serviceUri.Query = pagedQuery
        ' Execute runs the URI against the service and turns the feed entries into Measurement
        ' objects.
        Dim colData As List(Of Measurement) = context.Execute(Of Measurement)(serviceUri.Uri).ToList

        ' Each measurement becomes an AQIStationHistoryMeasurement whose value is converted to
        ' Double.
        Dim colReturn As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement) = (From m In colData _
            Select New CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement() _
                With {.ReadingDateTime = m.StartDateTime, .Value = Convert.ToDouble(m.Value), .StationName = m.StationName}).ToList

        dataList.AddRange(colReturn.ToList)

        Return dataList
    End Function

    ''' <summary>
    ''' Gets the AQIHistory for 1 station and the major period
    ''' ISSUE: OData service is throwing a timeout error when returning anything over 20-30,000 records
    ''' For that reason, sequential calls must be made to the server using the $Top and $Skip parameters 
    ''' if >30,000 total
    ''' </summary>
    Public Function GetStationAQIHistory(ByVal stationId As Integer, ByVal startDate As Nullable(Of DateTime), ByVal endDate As Nullable(Of DateTime), ByVal count As Integer) As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement)

        ' Returns every AQI measurement in the range and caches the list for 30 minutes. The count
        ' argument should be the total found by GetStationAQIHistoryCount.
        Dim context As New AQArchiveEntities(Me._AQArchiveService)

        ' The count is not part of the key, so within the cache period a call with the same
        ' station and dates returns the stored list whatever count is passed.
        Dim cacheKey As String = "AQIHistory_S" & stationId

        If startDate.HasValue Then cacheKey = cacheKey & "_SD" & startDate.Value.ToString("yyyyMMddHHmmss")
        If endDate.HasValue Then cacheKey = cacheKey & "_ED" & endDate.Value.ToString("yyyyMMddHHmmss")


        If IsNothing(Me._ServerCache.Item(cacheKey)) = False Then
            ' The cached list object itself is returned, so a caller that changes it changes what
            ' later callers receive.
            Return CType(Me._ServerCache(cacheKey), List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement))
        Else

            Dim parameterKey As Int16 = (From p In context.Parameters Where p.ShortName = "AQI").ToList.First().Key
            Dim query As String = "parameterKey=" & parameterKey & "&stationId=" & stationId
            If startDate.HasValue Then query = query & "&from=datetime'" & startDate.Value.ToString("s") & "'"
            If endDate.HasValue Then query = query & "&to=datetime'" & endDate.Value.ToString("s") & "'"

            ''Collect the data, altering the start position according to paging and increasing that position by the 
            'pageCount
            Dim dataList As New List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement)

            ' When count is zero or negative, no request is made and an empty list is cached and
            ' returned.
            If count > 0 Then

                ' The range is fetched in blocks of 20,000 rows so that no single request returns
                ' more than the service can handle.
                Dim pageCount As Integer = 20000
                ' The number of blocks is the count divided by 20,000, rounded up. For example, a
                ' count of 45,000 gives 3 requests, skipping 0, 20,000 and 40,000 rows.
                For i As Integer = 0 To Math.Ceiling(count / pageCount) - 1

                    ' Ordering by StartDateTime keeps the skip and top blocks consistent between
                    ' requests, so the joined list stays in time order.
                    Dim pagedQuery As String = query & "&$orderby=StartDateTime&$skip=" & (i * pageCount) & "&$top=" & pageCount
                    Dim serviceUri As Uri = New UriBuilder(Me._AQArchiveService) With {.Path = .Path & "/GetMeasurements", _
                                                                                       .Query = pagedQuery}.Uri
                    Dim colData As List(Of Measurement) = context.Execute(Of Measurement)(serviceUri).ToList

                    Dim colReturn As List(Of CaltaTo.Environment.OSIP.DataLibrary.Data.Objects.AQIStationHistoryMeasurement) = (From m In colData _
                                                                                                Select New CaltaTo.Environment.
                                                                                                    OSIP.DataLibrary.Data.
                                                                                                    Objects.
                                                                                                    AQIStationHistoryMeasurement() _
                                                                                                    With {.ReadingDateTime = m.StartDateTime, .Value = Convert.ToDouble(m.Value), .StationName = m.StationName}).ToList

                    ' Each block is appended in turn, so the final list holds the blocks in
                    ' request order.
                    dataList.AddRange(colReturn.ToList)

                Next

            End If

            'Add to sever cache
            Me._ServerCache.Insert(cacheKey, dataList, Nothing, Now.AddMinutes(30), TimeSpan.Zero)

            Return dataList

        End If


    End Function


#Region "Data - Management Queries"

#End Region

End Class
