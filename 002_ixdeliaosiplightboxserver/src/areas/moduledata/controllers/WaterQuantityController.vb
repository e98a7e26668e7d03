' Serves JSON about water-quantity stations through WaterQuantityData: station details, a
' shortened name, and a red, yellow or green flow rating. The rating compares the station's most
' recent river-flow measurement with weekly boundaries. GetReachValues reads these boundaries from
' ~/Data/FrameworkValues.xml, keyed by a reach identifier and the current week number. Names
' longer than 53 characters are cut to 53 for display. Lookup errors inside the Try blocks end in
' empty or default values rather than an error response.
Imports System.Web.Mvc
Imports ixdelia.osip.data
Imports System.Xml

Namespace areas.moduledata.controllers
    Public Class WaterQuantityController
        Inherits System.Web.Mvc.Controller

        ''' <summary>
        ''' Holds the four thresholds read from one Week element of the framework file. Every field
        ''' is -1 when that week is not found.
        ''' </summary>
        Private Structure Reach
            Dim yellowBoundary As Integer
            Dim redBoundary As Integer
            Dim maxWithdrawlYellow As Integer
            Dim maxWithdrawlRed As Integer
        End Structure

        ''' <summary>
        ''' If any lookup or copy throws, the fields set so far are kept and the rest stay at their
        ''' defaults in the returned object.
        ''' </summary>
        Function GetStations(ByVal stationId As Integer, ByVal isRiver As Integer) As JsonResult
            Dim wq As WaterQuantity = New WaterQuantity
            Try
                Dim qdata As WaterQuantityData = New WaterQuantityData
                Dim station As ixdelia.osip.data.WaterQuantity.Station = qdata.GetStation(stationId)
                If station.Name IsNot Nothing AndAlso station.Name.Length > 53 Then
                    wq.Name = station.Name.Substring(0, 53)
                Else
                    wq.Name = station.Name
                End If
                wq.ShortName = station.ShortName
                wq.Number = station.Number
                wq.Id = station.Id.Value
                wq.CurrentReadingURL = station.CurrentReadingsURL
                wq.HistoricReadingURL = station.HistoricReadingsURL

            Catch ex As Exception

            End Try

            Return Json(wq, JsonRequestBehavior.AllowGet)
        End Function

        Function GetStationIndex(ByVal Id As Integer) As JsonResult

            Dim index As WaterQuantityIndex = Nothing
            Dim waterQuantityIndices As List(Of WaterQuantityIndex) = New List(Of WaterQuantityIndex)
            Dim measurementType As ixdelia.osip.data.WaterQuantityData.MeasurementType = ixdelia.osip.data.WaterQuantityData.MeasurementType.RiverFlow
            Dim qdata As WaterQuantityData = New WaterQuantityData
            ' This call is outside the Try, so its exceptions reach the caller instead of
            ' producing an empty rating.
            Dim station As ixdelia.osip.data.WaterQuantity.Station = qdata.GetStation(Id)
            index = New WaterQuantityIndex
            Try


                ' Weeks start on Friday, and week 1 is the week containing January 1. If January 1
                ' is a Wednesday, Friday January 3 begins week 2.
                Dim week = DatePart(DateInterval.WeekOfYear, System.DateTime.Now, FirstDayOfWeek.Friday, FirstWeekOfYear.Jan1)
                ' Reach identifier 5 is used for every station, whatever Id is passed.
                Dim reach = GetReachValues(5, week)
                Dim currentFlow As Decimal = qdata.GetMostRecentMeasurement(station.Key, measurementType).Value
                index.CurrentFlow = currentFlow
                ' The boundaries are -1 only when the week was missing from the file. In that case
                ' no rating is assigned.
                If reach.redBoundary >= 0 And reach.yellowBoundary >= 0 Then
                    ' Both comparisons are inclusive. With red 10 and yellow 20, a flow of 10
                    ' gives Red, 15 gives Yellow, and 25 gives Green.
                    If currentFlow <= reach.redBoundary Then
                        index.WaterQuantityIndexRatingCode = "Red"
                    ElseIf currentFlow <= reach.yellowBoundary Then
                        index.WaterQuantityIndexRatingCode = "Yellow"
                    Else
                        index.WaterQuantityIndexRatingCode = "Green"
                    End If
                End If
            Catch ex As Exception
                index.WaterQuantityIndexRatingCode = ""
                index.CurrentFlow = Nothing
            End Try
            index.StationId = station.Id.Value
            waterQuantityIndices.Add(index)


            Return Json(waterQuantityIndices, JsonRequestBehavior.AllowGet)

        End Function

        ''' <summary>
        ''' Reads the framework file on every call.
        ''' </summary>
        Private Function GetReachValues(ByVal reachNum As Integer, ByVal weekNum As Integer) As Reach
            Dim frameworkValues As XmlDocument = New XmlDocument
            ' With no resolver, loading does not fetch external entities or DTDs referenced by the
            ' file.
            frameworkValues.XmlResolver = Nothing
            Dim FrameWorkValuesXMLFile As String = Server.MapPath("~/Data/FrameworkValues.xml")
            frameworkValues.Load(FrameWorkValuesXMLFile)
            Dim selectNode As XmlNode = frameworkValues.SelectSingleNode("/FrameworkValues/Reaches/Reach[@Identifier=""" & reachNum & """]/Weeks/Week[@Number=""" & weekNum & """]")
            Dim reach As Reach = New Reach
            If selectNode IsNot Nothing Then
                ' The element text is converted implicitly to Integer. Text that is missing or not
                ' numeric throws, and GetStationIndex's Catch turns that into an empty rating.
                reach.maxWithdrawlRed = selectNode.Item("MaxWithdrawlRed").InnerText
                reach.maxWithdrawlYellow = selectNode.Item("MaxWithdrawlYellow").InnerText
                reach.redBoundary = selectNode.Item("RedBoundary").InnerText
                reach.yellowBoundary = selectNode.Item("YellowBoundary").InnerText
            Else
                reach.maxWithdrawlRed = -1
                reach.maxWithdrawlYellow = -1
                reach.redBoundary = -1
                reach.yellowBoundary = -1
            End If

            Return reach
        End Function


        'GetStationName is used to overcome the name label name length limitaion of a combobox.  
        Function GetStationName(ByVal id As Integer) As JsonResult
            Dim qdata As WaterQuantityData = New WaterQuantityData
            Dim stationName As String = String.Empty
            Try
                stationName = qdata.GetStationName(id)
                If stationName.Length > 53 Then
                    stationName = stationName.Substring(0, 53)
                End If
            Catch
                stationName = String.Empty
            End Try
            Return Json(stationName, JsonRequestBehavior.AllowGet)
        End Function
    End Class
End Namespace
