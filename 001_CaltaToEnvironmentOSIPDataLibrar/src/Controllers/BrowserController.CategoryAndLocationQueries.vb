Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.Search
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports System.Data.Linq.SqlClient
Imports CaltaTo.Environment.OSIP.DataLibrary.Helpers
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.Storage
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.Rss

Imports System.Linq.Dynamic
Imports System.Web
Imports System.Web.Mvc
Imports System.Configuration


Namespace Controllers
    Partial Public Class BrowserController
        Inherits System.Web.Mvc.Controller

#Region " GET QUERIES "

        ''' <summary>
        ''' Builds a deferred query of distinct category links from searchable datasets of the
        ''' configured site, keeping only categories whose code is assigned to the site. A passed
        ''' context must not have run a query yet, because LINQ to SQL refuses to change
        ''' ObjectTrackingEnabled after that.
        ''' </summary>
        Protected Function GetDataSetCategoryQuery(ByVal parameters As List(Of Parameter), Optional ByVal existingContext As MetadataDataContext = Nothing) As IQueryable(Of DATASET_CATEGORy)
            Dim metadataDB As MetadataDataContext
            'create a new metadata DB unless we are provided an existing context to work with
            If IsNothing(existingContext) Then
                metadataDB = New MetadataDataContext()
            Else
                metadataDB = existingContext
            End If

            'set options to load the DATASET_PARMs in the Dataset record --- more efficient than separate requests
            Me.SetDatasetLoadOptions(metadataDB)

            'Set category filter.  We need to disable query caching in order allow for each query to get compiled independently
            'and take an input parameter
            metadataDB.ObjectTrackingEnabled = False

            ' BY CATEGORY SPECIFICALLY REFERENCED IN THE QUERY

            Dim siteName As String = ConfigurationManager.AppSettings(AppSettingsKeySiteName)

            Dim specificCategories = metadataDB.DATASETS_SITES_X_REFs.Where(Function(x) x.SITE.NAME = siteName And x.DATASET.IS_SEARCHABLE_FLAG).SelectMany(Function(x) x.DATASET.DATASET_CATEGORies).Distinct()

            Dim specificCategoriesCodes = (From c In metadataDB.CATEGORY_CODE_SITES_X_REFs
                                           Where c.SITE.NAME = siteName
                                           Select c.CATEGORY_CODE)

            Dim inheritedCategories = (From d In specificCategories
                                       Where specificCategoriesCodes.Contains(d.CATEGORY_CODE1.CATEGORY_CODE) _
                                       And d.DATASET.IS_SEARCHABLE_FLAG)

            ' Nothing has run yet; the query executes on enumeration against metadataDB, which
            ' must stay undisposed until then.
            Return inheritedCategories

        End Function

        ''' <summary>
        ''' Same shape as the category query, for dataset regions and region codes, with the same
        ''' rule for a passed context.
        ''' </summary>
        Protected Function GetDataSetLocationQuery(ByVal parameters As List(Of Parameter), Optional ByVal existingContext As MetadataDataContext = Nothing) As IQueryable(Of DatasetRegion)

            Dim metadataDB As MetadataDataContext
            'create a new metadata DB unless we are provided an existing context to work with
            If IsNothing(existingContext) Then
                metadataDB = New MetadataDataContext()
            Else
                metadataDB = existingContext
            End If

            'set options to load the DATASET_PARMs in the Dataset record --- more efficient than separate requests
            Me.SetDatasetLoadOptions(metadataDB)

            'Set category filter.  We need to disable query caching in order allow for each query to get compiled independently
            'and take an input parameter
            metadataDB.ObjectTrackingEnabled = False

            ' BY Location SPECIFICALLY REFERENCED IN THE QUERY

            Dim siteName As String = ConfigurationManager.AppSettings(AppSettingsKeySiteName)

            Dim specificLocation = metadataDB.DATASETS_SITES_X_REFs.Where(Function(x) x.SITE.NAME = siteName And x.DATASET.IS_SEARCHABLE_FLAG).SelectMany(Function(x) x.DATASET.DatasetRegions).Distinct()

            Dim specificLocationCodes = (From r In metadataDB.REGION_CODE_SITES_X_REFs
                                         Where r.SITE.NAME = siteName
                                         Select r.REGION_CODE)

            Dim inheritedLocations = (From d In specificLocation
                                      Where specificLocationCodes.Contains(d.Region.RegionCode) _
                                      And d.DATASET.IS_SEARCHABLE_FLAG)

            Return inheritedLocations

        End Function

#End Region

    End Class
End Namespace
