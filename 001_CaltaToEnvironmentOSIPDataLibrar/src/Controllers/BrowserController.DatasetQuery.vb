' Builds a deferred query of datasets for the site named in the app settings, narrowed by the
' filter parameters that are passed in. It reuses the caller's data context or creates one, and
' sets load options on it before any query is built. It applies at most one text filter, chosen by
' priority. It then ANDs on the category, file type, region and agency filters, and finally a
' date-period filter. The query only runs when the caller enumerates it, except in the topic
' branch, which runs part of it at once.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports System.Web.Mvc
Imports System.Configuration
Imports System.Data.Linq.SqlClient
Imports System.Security.Permissions
Imports System.Web
Namespace Controllers

    Partial Public Class BrowserController

        Inherits System.Web.Mvc.Controller


        Protected Function GetDataSetQuery(parameters As List(Of Parameter), Optional existingContext As MetadataDataContext = Nothing) As IQueryable(Of Dataset)

            ' A caller that passes a context keeps using it, so the returned query can be combined
            ' with that caller's other queries on the same context.
            Dim context As MetadataDataContext
            If (existingContext Is Nothing) Then
                context = New MetadataDataContext
            Else
                context = existingContext
            End If

            ' LINQ to SQL only accepts load options before the context runs its first query, so
            ' this step comes before any query is built.
            Me.SetDatasetLoadOptions(context)

            ' retrieve only the datasets specific to the site and that have been determined searchable
            Dim siteName As String = ConfigurationManager.AppSettings(AppSettingsKeySiteName)
            ' Starts from the site cross-reference table and keeps only datasets whose searchable
            ' flag is set; every later filter narrows this set.
            Dim q = (From c In context.DATASETS_SITES_X_REFs Where c.SITE.NAME = siteName Select c.DATASET).Where(Function(d) d.IS_SEARCHABLE_FLAG)

            If (parameters IsNot Nothing) Then
                ' These keys can repeat, so all their values are collected; an empty list means
                ' that filter is skipped.
                Dim DatasetsCategoryCodes = parameters.Where(Function(p) p.Key = Parameter.KEY_DATASET_CATEGORY_CODE).Select(Function(p) p.Value).ToList()
                Dim DatasetsFileTypeCode = parameters.Where(Function(p) p.Key = Parameter.KEY_FILE_TYPE_CODE).Select(Function(p) p.Value).ToList()
                Dim DatasetsRegionCode = parameters.Where(Function(p) p.Key = Parameter.KEY_REGION_CODE).Select(Function(p) p.Value).ToList()
                Dim DatasetsAgencies = parameters.Where(Function(p) p.Key = Parameter.KEY_AGENCY_OWNER).Select(Function(p) p.Value).ToList()
                ' These keys are single-valued: the first matching parameter wins, and Nothing
                ' means the filter is absent.
                Dim startDate = parameters.FirstOrDefault(Function(d) d.Key = Parameter.KEY_PERIOD_START)
                Dim endDate = parameters.FirstOrDefault(Function(d) d.Key = Parameter.KEY_PERIOD_END)
                Dim titleQuery = parameters.FirstOrDefault(Function(d) d.Key = Parameter.KEY_TITLE)
                Dim datasetQuery = parameters.FirstOrDefault(Function(d) d.Key = Parameter.KEY_QUERY)
                Dim descriptionQuery = parameters.FirstOrDefault(Function(d) d.Key = Parameter.KEY_TOPIC)
                Dim StartDateParam As DateTime?
                Dim EndDateParam As DateTime?

                ' Only one text filter applies, in priority order: query, then title, then topic.
                If (datasetQuery IsNot Nothing) Then
                    ' The keyword search results become an ID subquery, so the filtering stays on
                    ' the database side.
                    q = q.Where(Function(d) context.DatasetKeywordSearch(datasetQuery.Value).Select(Function(s) s.DATASET_ID).Contains(d.DATASET_ID))
                ElseIf (titleQuery IsNot Nothing) Then
                    q = q.Where(Function(d) DirectCast(context.DATASETs, System.Linq.IQueryable(Of Dataset)).Where(Function(p) p.TITLE.Contains(titleQuery.Value)).Select(Function(s) s.DATASET_ID).Contains(d.DATASET_ID))
                ElseIf (descriptionQuery IsNot Nothing) Then
                    ' ToList runs the title match right away, so its count can be checked below.
                    Dim datasetsQ = q.Where(Function(d) DirectCast(context.DATASETs, System.Linq.IQueryable(Of Dataset)).Where(Function(p) p.TITLE.Contains(descriptionQuery.Value)).Select(Function(s) s.DATASET_ID).Contains(d.DATASET_ID)).ToList
                    Dim datasetKeywordSearch = q.Where(Function(d) context.DatasetKeywordSearch(descriptionQuery.Value).Select(Function(s) s.DATASET_ID).Contains(d.DATASET_ID))
                    ' When titles match, both result lists are merged. The union's default
                    ' equality removes duplicates, and q then becomes an in-memory query, so the
                    ' later filters run in memory. Otherwise q stays a database query.
                    If (datasetsQ.Count > 0) Then
                        Dim union = datasetsQ.Union(datasetKeywordSearch.ToList).ToList
                        q = union.AsQueryable
                    Else
                        q = datasetKeywordSearch

                    End If
                Else
                    q = q
                End If

                If (DatasetsCategoryCodes.Count > 0) Then
                    ' Keeps a dataset if any of its category rows has one of the requested codes.
                    q = q.Where(Function(d) (From drc In DirectCast(context.DATASET_CATEGORies, System.Linq.IQueryable(Of DATASET_CATEGORy)).Where(Function(dr) DatasetsCategoryCodes.Contains(dr.CATEGORY_CODE)) Select drc.DATASET_ID).Contains(d.DATASET_ID))
                End If

                If (DatasetsFileTypeCode.Count > 0) Then
                    q = q.Where(Function(d) DatasetsFileTypeCode.Contains(d.FILE_TYPE_CODE))
                End If

                If (DatasetsRegionCode.Count > 0) Then
                    ' Works the same way as the category filter, but through the region rows.
                    q = q.Where(Function(d) (From drc In DirectCast(context.DatasetRegions, System.Linq.IQueryable(Of DatasetRegion)).Where(Function(dr) DatasetsRegionCode.Contains(dr.RegionCode)) Select drc.DatasetID).Contains(d.DATASET_ID))
                End If

                If (DatasetsAgencies.Count > 0) Then
                    ' Agency values are compared with the reporting source ID column.
                    q = q.Where(Function(d) DatasetsAgencies.Contains(d.REPORTING_SOURCE_ID))
                End If

                Dim parsedStartDate As DateTime
                ' A value that TryParse rejects is ignored, just as if no start date had been
                ' given.
                If Not startDate Is Nothing AndAlso DateTime.TryParse(startDate.Value, parsedStartDate) Then
                    StartDateParam = parsedStartDate
                End If
                Dim parsedEndDate As DateTime
                If Not endDate Is Nothing AndAlso DateTime.TryParse(endDate.Value, parsedEndDate) Then
                    EndDateParam = parsedEndDate
                End If

                ' The three branches cover start-only, both dates, and end-only; with neither
                ' date, no period filter is added.
                If (StartDateParam.HasValue And Not EndDateParam.HasValue) Then
                    ' Keeps datasets that start or end on or after the start date, and also keeps
                    ' any dataset with no end date.
                    q = q.Where(Function(d) d.DATA_PERIOD_START_DATE >= StartDateParam Or d.DATA_PERIOD_END_DATE >= StartDateParam Or d.DATA_PERIOD_END_DATE Is Nothing)

                ElseIf (StartDateParam.HasValue And EndDateParam.HasValue) Then
                    ' A dataset needs a start or end date at or after the start bound, and a start
                    ' or end date at or before the end bound. Datasets with no end date pass
                    ' whatever their dates are.
                    q = q.Where(Function(d) (((d.DATA_PERIOD_START_DATE >= StartDateParam Or
                           d.DATA_PERIOD_END_DATE >= StartDateParam) And
                          (d.DATA_PERIOD_START_DATE <= EndDateParam Or d.DATA_PERIOD_END_DATE <= EndDateParam)
                           ) Or
                           (d.DATA_PERIOD_END_DATE Is Nothing)
                           ))
                ElseIf (Not StartDateParam.HasValue And EndDateParam.HasValue) Then
                    ' With only an end bound, a dataset passes if either its start date or its end
                    ' date is at or before that bound.
                    q = q.Where(Function(d) (((d.DATA_PERIOD_START_DATE <= EndDateParam Or
                           d.DATA_PERIOD_END_DATE <= EndDateParam)
                           )
                           ))
                End If
            Else
                q = q

            End If

            Return q
        End Function


    End Class
End Namespace
