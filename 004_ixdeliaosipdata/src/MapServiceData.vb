' Queries one map service layer over HTTP for tailings volume, land cover area and year fields,
' and returns the JSON reply as untyped objects. The base address and the three field names all
' come from app settings.
Imports System.Configuration
Imports System.Net
Imports System.IO
Imports System.Web.Script.Serialization

''' <summary>
''' OilSands Infrastructure Portal Map Service Data
''' </summary>
Public Class MapServiceData
    Inherits OSIPData


#Region " Core Methods "

    ''' <summary>
    ''' base get context method (uri to osip odata map service) 
    ''' </summary>
    Private Function GetContext() As String
        Return ConfigurationManager.AppSettings("mapDataService")
    End Function

#End Region


#Region " Map Service Method "

    Function GetAllTailingPondsAreaInfo(layerId As Integer) As Object
        Dim tvmFullFieldName As String = ConfigurationManager.AppSettings("tailingsVolumeMFT")
        Dim areaFullFieldName = ConfigurationManager.AppSettings("oilSandsLandCoverArea")
        Dim yearFullFieldName = ConfigurationManager.AppSettings("oilSandsLandCoverYear")

        ' text=%25 is a percent-encoded %, the field names are joined by encoded commas, geometry
        ' is left out, and f=json requests a JSON reply.
        Dim requestUrl = GetContext() & "/" & layerId & "/query?text=%25&returnGeometry=false&outFields=" & _
                         tvmFullFieldName & "%2C" & areaFullFieldName & "%2C" & yearFullFieldName & "&f=json"

        Dim request As HttpWebRequest = WebRequest.Create(requestUrl)
        Dim returnObject As Object = Nothing
        Using response As HttpWebResponse = request.GetResponse()
            Dim responseFromServer As String = New StreamReader(response.GetResponseStream()).ReadToEnd()
            ' JSON objects become Dictionary(Of String, Object) and arrays Object(); HTTP failures
            ' surface from GetResponse as WebException.
            returnObject = New JavaScriptSerializer().DeserializeObject(responseFromServer)
        End Using
        Return returnObject

    End Function

#End Region


End Class
