Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Helpers
Imports System.Data.Linq.SqlClient
Imports System.Web.Mvc.HtmlHelper
Imports System.Web.Mvc
Imports System.Configuration
Imports System.Web.Caching
Imports System.Linq.Dynamic
Namespace Controllers

    Partial Public Class BrowserController
        Inherits System.Web.Mvc.Controller

#Region "Constants"
#End Region

        Protected Function GetDataSetReportingSourceQuery(parameters As List(Of Parameter),
                                                          Optional existingContext As MetadataDataContext = Nothing) As IQueryable(Of Dataset)

            'the following filters only apply to the DATASET
            Dim metadataContext As MetadataDataContext
            ' Reusing the caller's context lets this query be combined with the caller's other
            ' queries, since LINQ to SQL cannot mix contexts in one query.
            If existingContext IsNot Nothing Then
                metadataContext = existingContext
            Else
                metadataContext = New MetadataDataContext
            End If

            SetDatasetLoadOptions(metadataContext)

            Dim SiteName As String = ConfigurationManager.AppSettings(AppSettingsKeySiteName)
            Dim soql As IQueryable(Of Dataset)

            Dim reportingSourceIds = From c In metadataContext.REPORTING_SOURCE_SITES_X_REFs
                                     Where c.SITE.NAME = SiteName
                                     Select c.REPORTING_SOURCE_ID

            ' Both parts stay deferred and become a single SQL query when enumerated, so the
            ' context must not be disposed before the caller reads the results. Both a reporting
            ' source and a dataset match only on a site name equal to SiteName.
            soql = metadataContext.DATASETs.Where(Function(d) reportingSourceIds.Contains(d.REPORTING_SOURCE_ID) And d.IS_SEARCHABLE_FLAG _
                              And d.DATASETS_SITES_X_REFs.Any(Function(x) x.SITE.NAME = SiteName))

            Return soql

        End Function

    End Class

    <LogAndHandleError(View:="GenericError")> _
    Public Class RedirectController
        Inherits System.Web.Mvc.Controller

        '
        ' GET: /Redirect/

        Function WaterQuality(stationNo As String) As RedirectResult
            Dim waterQualityUrl As String = ConfigurationManager.AppSettings("StationReportViewerUrl").ToString()

            Select Case stationNo
                ' Either station of the pair, or the pair itself, goes to the combined station
                ' report.
                Case "AB07DD0010", "AB07DD0105", "AB07DD0010 / AB07DD0105"
                    stationNo = "AB07DD0010 / AB07DD0105"
            End Select

            ' The station number is appended as is, so the setting must end where the number
            ' belongs.
            Return Redirect(waterQualityUrl + stationNo)
        End Function

    End Class
End Namespace
