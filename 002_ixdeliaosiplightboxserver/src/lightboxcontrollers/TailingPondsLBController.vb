Imports System.Web.Mvc
Imports System.Configuration
Namespace lightboxcontrollers
Public Class TailingPondsLBController
    Inherits System.Web.Mvc.Controller

    Function GetTotalSize(ByVal cssPage As String, ByVal layerId As Integer) As ActionResult

        ' NaN means "nothing parsed yet". A total stays NaN when no feature has a parsable value,
        ' which keeps it distinct from a real zero.
        Dim totalAreaSqM As Double = Double.NaN
        Dim totalVolume As Double = Double.NaN
        Dim dateString As String = ""

        Try
            Dim service As New ixdelia.osip.data.MapServiceData()
            Dim data As Dictionary(Of String, Object) = service.GetAllTailingPondsAreaInfo(layerId)

            ' Expects "features" to be an Object array of dictionaries. A missing key or wrong
            ' shape throws, which the Catch below handles.
            Dim features() As Object = CType(data("features"), Object())
            ' The attribute field names come from configuration, so the same code reads whatever
            ' layer the settings point to.
            Dim volumeField As String = ConfigurationManager.AppSettings("tailingsVolumeMFT")
            Dim areaField As String = ConfigurationManager.AppSettings("oilSandsLandCoverArea")
            Dim yearField As String = ConfigurationManager.AppSettings("oilSandsLandCoverYear")

            For Each ftr As Dictionary(Of String, Object) In features
                ' Treats every value of a feature dictionary as a dictionary of attributes. A
                ' value of any other type throws InvalidCastException.
                For Each attr As Dictionary(Of String, Object) In ftr.Values
                    Dim vol As String = CType(attr(volumeField), String)
                    Dim area As String = CType(attr(areaField), String)
                    ' Overwritten on each pass, so the year of the last feature processed is the
                    ' one displayed, as " (<year>)".
                    dateString = CType(" (" & attr(yearField) & ")", String)
                    If dateString Is Nothing Then
                        dateString = ""
                    End If

                    Dim volumeDouble As Double = 0.0
                    ' Missing or unparsable values are skipped rather than counted as zero.
                    ' TryParse uses the current culture.
                    If Double.TryParse(vol, volumeDouble) Then
                        ' The first parsed value switches the total from NaN to 0 before adding.
                        If Double.IsNaN(totalVolume) Then
                            totalVolume = 0.0
                        End If
                        totalVolume += volumeDouble
                    End If

                    Dim areaDouble As Double = 0.0
                    If Double.TryParse(area, areaDouble) Then
                        If Double.IsNaN(totalAreaSqM) Then
                            totalAreaSqM = 0.0
                        End If
                        totalAreaSqM += areaDouble
                    End If
                Next

            Next
        Catch ex As Exception
            ' Any failure discards partial sums by resetting both totals to NaN. dateString keeps
            ' whatever was last assigned.
            totalAreaSqM = Double.NaN
            totalVolume = Double.NaN
        End Try


        ViewData("cssPage") = cssPage
        ' Math.Round on Double rounds midpoints to even, so 180,500,000 m² becomes 180.5, then
        ' 180. The "###" format renders 0 as an empty string, and NaN as the culture's NaN symbol.
        ViewData("area") = Math.Round(totalAreaSqM / 1000000, 0).ToString("###,###,###")    'To Square Kilometres (from meters^2)
        ' The same 180,500,000 m² becomes 180.5 × 247.105381467 ≈ 44,602.5, which rounds to
        ' 44,603.
        ViewData("areaAcres") = Math.Round(totalAreaSqM / 1000000 * 247.105381467, 0).ToString("###,###,###")   'To acres (from Sq Km)
        ' These two are stored as unformatted Doubles, unlike the formatted strings around them.
        ViewData("volume") = Math.Round(totalVolume, 0)
        ViewData("volumeGallons") = Math.Round(totalVolume * 264.17, 0)
        ViewData("volumeMillionMetres3") = Math.Round(totalVolume / 1000000, 0).ToString("###,###,###")  'To Million cubic Metres (from cubic Metres)
        ' Cuts the original URL at the first case-insensitive occurrence of "tailingpondslb". For
        ' example, "<root>/TailingPondsLB/GetTotalSize" gives "<root>/".
        ViewData("rootURL") = Request.Url.OriginalString.Substring(0, Request.Url.OriginalString.ToLower.IndexOf("tailingpondslb"))
        ViewData("dateString") = CType(dateString, String)

        Return View()

    End Function


End Class
End Namespace
