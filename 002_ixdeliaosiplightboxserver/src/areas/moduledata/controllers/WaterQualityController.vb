' Serves JSON about water-quality stations from a data service whose address comes from the
' waterQualityDataService app setting. Each action builds a fresh service context through
' GetContext, queries stations, sample inventories or water-quality records, and returns the
' result with GET requests allowed. Display names come from GetStationNameLocation, and
' latest-index lookups from GetMostRecentWaterQualityIndexByStationNo, which picks the record with
' the highest PeriodEndYear. Several actions catch lookup errors and answer with null, an empty
' string or partly filled data instead of failing.
Imports System.Web.Mvc
Imports System.Configuration
Imports ixdelia.osip.data

Namespace areas.moduledata.controllers
    Public Class WaterQualityController
        Inherits System.Web.Mvc.Controller

        Private Structure StationItem
            Dim StationID As String
            Dim StationName As String
        End Structure

        ''' <summary>
        ''' Finds the first sample inventory for the station and replaces its StationNo with the
        ''' display name before returning it. If the name lookup fails, StationNo becomes empty. A
        ''' null or empty stationId, or no match, returns JSON null.
        ''' </summary>
        Function GetLakeStation(ByVal stationId As String) As JsonResult
            Dim context = GetContext()
            Dim stationNameLocation As String = String.Empty

            Dim returnStation As data.WaterQualityService.SampleInventory = Nothing

            If Not String.IsNullOrEmpty(stationId) Then
                Try
                    stationNameLocation = GetStationNameLocation(stationId)
                Catch
                    stationNameLocation = String.Empty
                End Try

                returnStation = (From s In context.SampleInventories
                                Where s.StationNo = stationId).FirstOrDefault
                ' The client receives the readable name in place of the raw station number.
                If returnStation IsNot Nothing Then returnStation.StationNo = stationNameLocation

            End If
            Return Json(returnStation, JsonRequestBehavior.AllowGet)
        End Function


        ''' <summary>
        ''' Returns the station's latest water-quality record, or JSON null when there is none or
        ''' the service call throws.
        ''' </summary>
        Function GetRiverStation(ByVal stationId As String) As JsonResult
            Dim stationWithWQI As data.WaterQualityService.WaterQualityRecord = Nothing
            Try
                stationWithWQI = GetMostRecentWaterQualityIndexByStationNo(stationId)
            Catch ex As Exception

            End Try

            Return Json(stationWithWQI, JsonRequestBehavior.AllowGet)

        End Function

        ''' <summary>
        ''' Builds one entry per station in the fixed list, in list order. If a station has no
        ''' record, reading the rating from Nothing throws, the inner Catch gives it an empty
        ''' rating, and the station is still listed. If the outer Catch is reached, whatever entries
        ''' were already added are returned.
        ''' </summary>
        Function GetRiverIndices() As JsonResult
            Dim waterQualityIndices As List(Of WaterQualityIndex) = New List(Of WaterQualityIndex)
            Try
                Dim context = GetContext()
                Dim validStationIds = New ArrayList
                validStationIds.Add("AB07BE0010")
                validStationIds.Add("AB07CC0030")
                validStationIds.Add("AB07DD0010")
                validStationIds.Add("AB07DD0105")
                validStationIds.Add("AB07HF0010")

                For Each stationId In validStationIds
                    Dim index As WaterQualityIndex = New WaterQualityIndex
                    index.StationId = stationId
                    Try
                        Dim wqRecord = GetMostRecentWaterQualityIndexByStationNo(stationId)
                        index.WaterQualityIndexRatingCode = wqRecord.WaterQualityIndexRatingCode
                    Catch ex As Exception
                        index.WaterQualityIndexRatingCode = ""
                    End Try

                    waterQualityIndices.Add(index)

                Next
            Catch ex As Exception
            End Try
            Return Json(waterQualityIndices, JsonRequestBehavior.AllowGet)
        End Function

        Function GetStationName(ByVal id As String) As JsonResult
            Dim stationName As String = String.Empty
            Try
                stationName = GetStationNameLocation(id)
            Catch
                stationName = String.Empty
            End Try
            Return Json(stationName, JsonRequestBehavior.AllowGet)
        End Function

        ''' <summary>
        ''' The station number is placed inside an OData $filter string literal, so each single
        ''' quote is doubled: AB'1 becomes AB''1.
        ''' </summary>
        Private Function GetStationNameLocation(ByVal stationNo As String) As String
            Dim stationNumber As String = Replace(stationNo, "'", "''")
            Dim station = GetContext.Stations.AddQueryOption("$filter", "StationNo eq '" + stationNumber + "'").FirstOrDefault
            Dim nameLocation As String = station.StationName + " " + station.Location
            ' Values longer than 53 characters are cut to their first 52. For example, a
            ' 60-character name comes back with 52 characters, while a 53-character name is kept
            ' whole.
            If Not nameLocation Is Nothing AndAlso nameLocation.Length > 53 Then
                nameLocation = nameLocation.Substring(0, 52)
            End If
            Return nameLocation
        End Function

        Private Function GetMostRecentWaterQualityIndexByStationNo(ByVal stationNo As String) As WaterQualityService.WaterQualityRecord
            Return GetContext.WaterQualityRecords.Where(Function(a) a.StationNo = stationNo).OrderByDescending(Function(a) a.PeriodEndYear).FirstOrDefault()
        End Function

        ''' <summary>
        ''' A new context is created on every call, so no client-side state is shared between
        ''' queries or requests.
        ''' </summary>
        Private Function GetContext() As WaterQualityService.WaterQualityAwicDataset
            Return New WaterQualityService.WaterQualityAwicDataset(New Uri(ConfigurationManager.AppSettings("waterQualityDataService")))
        End Function

        ''' <summary>
        ''' Loads every record with its Station expanded, then picks one record for each distinct
        ''' StationNo in memory. For each station it takes the newest record that has a
        ''' WaterQualityIndex value. For example, with a 2010 record that has an index and a 2012
        ''' record that does not, the 2010 record is chosen. A station with no indexed records
        ''' contributes Nothing to the list.
        ''' </summary>
        Function GetWaterQualityIndicesStationsData() As JsonResult

            Dim waterQualities As List(Of WaterQualityService.WaterQualityRecord) = GetContext.WaterQualityRecords.Expand("Station").ToList
            Dim waterQualitySelect = waterQualities.Select(Function(a) a.StationNo).Distinct.Select(Function(stationNo)
                                                                                                        Return waterQualities.Where(Function(a) a.StationNo = stationNo And a.WaterQualityIndex.HasValue).OrderByDescending(Function(a) a.PeriodEndYear).FirstOrDefault()
                                                                                                    End Function)
            Return Json(waterQualitySelect.ToList, JsonRequestBehavior.AllowGet)
        End Function
    End Class
End Namespace
