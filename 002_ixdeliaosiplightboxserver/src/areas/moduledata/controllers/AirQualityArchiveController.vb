Option Strict Off

Imports System.Web.Mvc
Imports ixdelia.osip.data

Namespace areas.moduledata.controllers
    Public Class AirQualityArchiveController
        Inherits System.Web.Mvc.Controller

        ''' <summary>
        ''' Any failure in the lookup returns an empty string with an error status code, so
        ''' callers can tell a failed lookup from a station with no name.
        ''' </summary>
        Public Function GetStationName(ByVal id As Integer) As JsonResult
            Dim airQualityArchiveDataClass As New AirQualityArchiveData
            Dim stName As String = String.Empty
            Try
                stName = airQualityArchiveDataClass.GetStationName(id)
            Catch ex As Exception
                stName = String.Empty
                Response.StatusCode = CInt(System.Net.HttpStatusCode.InternalServerError)
            End Try
            Return Json(stName, JsonRequestBehavior.AllowGet)
        End Function

        Public Function GetAllStationIdNames() As JsonResult
            Dim airQualityArchiveDataClass As New AirQualityArchiveData
            Dim stNames As List(Of Object)
            Try
                stNames = airQualityArchiveDataClass.GetAllStationIdNames
            Catch ex As Exception
                ' On failure the JSON body is null and an error status code is set.
                stNames = Nothing
                Response.StatusCode = CInt(System.Net.HttpStatusCode.InternalServerError)
            End Try
            Return Json(stNames, JsonRequestBehavior.AllowGet)
        End Function
    End Class
End Namespace
