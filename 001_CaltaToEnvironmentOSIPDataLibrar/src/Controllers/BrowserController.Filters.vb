' Turns the fragment of a browser URL, a list of key=value pairs joined by "&", into the filter
' chips the page shows, returned as JSON. Each pair is matched case-insensitively against known
' filter keys and becomes a SearchFilter with a UI Id, label and display text. Category, data
' source type, location and reporting source values are codes, so their display names are looked
' up in the metadata context, and codes with no matching row produce no filter. A separate helper
' sets eager-loading options for Dataset queries on a metadata context.
Namespace Controllers
    Partial Public Class BrowserController
        Inherits System.Web.Mvc.Controller

        ''' <summary>
        ''' The subset of filters to display on the page based on the current filters
        ''' </summary>
        <System.Web.Mvc.HttpPost()>
        Public Function Filters(urlHash As String) As System.Web.Mvc.JsonResult

            ' Only the category, data source type, location and reporting source branches query
            ' this context, one lookup per matching pair.
            Dim context As New Data.Metadata.MetadataDataContext

            Dim searchFilters As New List(Of Models.SearchFilter)

            ' A leading "#" is removed so the first key matches, e.g. "#page=2&sort=name" becomes
            ' the pairs "page=2" and "sort=name". An empty or "#"-only hash gives one empty piece
            ' and therefore an empty list.
            If urlHash.StartsWith("#") Then urlHash = urlHash.Remove(0, 1)
            Dim hashBits As String() = urlHash.Split("&"c)

            Dim splitFilter As String()

            For Each filter As String In hashBits
                ' Pieces without "=", such as the empty piece left by a trailing "&", are skipped.
                ' A repeated key adds one filter per occurrence.
                If filter.Contains("=") Then
                    ' Only the first two parts are used, so "sort=a=b" yields the value "a" and
                    ' drops the rest.
                    splitFilter = filter.Split("="c)
                    Dim resultFilter As Models.SearchFilter = Nothing

                    ' Based on the filter type, put together a filter for the UI
                    Select Case splitFilter(0).ToLower
                        ' The key keeps its original casing in DisplayName, Id and Parameter. For
                        ' example, "Page=3" gives Id "Page" and Value "3", even though matching
                        ' ignores case.
                        Case "page", "sort"
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(0),
                                .Id = splitFilter(0),
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1)
                            }

                        ' All three keyword-style searches share the Id "KeySearch" and differ
                        ' only by Label, so the UI treats them as one slot.
                        Case SearchByTitleFilterName.ToLower
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(1),
                                .Id = "KeySearch",
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1),
                                .Label = "Title"
                            }

                        Case SearchByKeywordFilterName.ToLower
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(1),
                                .Id = "KeySearch",
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1),
                                .Label = "Keyword"
                            }

                        Case SearchByTitleORKeywordFilterName.ToLower
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(1),
                                .Id = "KeySearch",
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1),
                                .Label = "Title / Keyword"
                            }

                        ' The date value is passed through as text. Nothing here parses or checks
                        ' its format.
                        Case StartDateFilterName.ToLower
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(1),
                                .Id = "StartDateFilter",
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1),
                                .Label = "Start Date"
                            }

                        Case EndDateFilterName.ToLower
                            resultFilter = New Models.SearchFilter() With {
                                .DisplayName = splitFilter(1),
                                .Id = "EndDateFilter",
                                .Parameter = splitFilter(0),
                                .Value = splitFilter(1),
                                .Label = "End Date"
                            }

                        Case CategoryFilterName.ToLower
                            ' The code must equal a stored category code exactly. An unknown code
                            ' leaves resultFilter as Nothing, so the pair is silently dropped.
                            Dim entity = (From c In context.CATEGORY_CODEs Where c.CATEGORY_CODE = splitFilter(1)).FirstOrDefault

                            If entity IsNot Nothing Then
                                resultFilter = New Models.SearchFilter() With {
                                    .DisplayName = entity.NAME,
                                    .Id = "CAT_" & entity.CATEGORY_CODE,
                                    .Parameter = splitFilter(0),
                                    .Value = splitFilter(1),
                                    .Label = CategoryFilterName
                                }
                            End If

                        Case DataSourceTypeFilterName.ToLower
                            Dim entity = (From c In context.FileTypes Where c.FileTypeCode = splitFilter(1)).FirstOrDefault

                            If entity IsNot Nothing Then
                                resultFilter = New Models.SearchFilter() With {
                                    .DisplayName = entity.Name,
                                    .Id = "DST_" & entity.FileTypeCode,
                                    .Parameter = splitFilter(0),
                                    .Value = splitFilter(1),
                                    .Label = "Data Source Type"
                                }
                            End If

                        Case LocationFilterName.ToLower
                            Dim entity = (From r In context.Regions Where r.RegionCode = splitFilter(1)).FirstOrDefault

                            If entity IsNot Nothing Then
                                resultFilter = New Models.SearchFilter() With {
                                    .DisplayName = entity.Name,
                                    .Id = "LOC_" & entity.RegionCode,
                                    .Parameter = splitFilter(0),
                                    .Value = splitFilter(1),
                                    .Label = LocationFilterName
                                }
                            End If

                        Case ReportingSourceFilterName.ToLower
                            ' Both sides are compared as Double, so a hash value of "05" or "5.0"
                            ' matches reporting source ID 5.
                            Dim entity = (From rs In context.ReportingSources Where CDbl(rs.ReportingSourceID) = CDbl(splitFilter(1))).FirstOrDefault

                            If entity IsNot Nothing Then
                                resultFilter = New Models.SearchFilter() With {
                                    .DisplayName = entity.Name,
                                    .Id = "RS_" & entity.ReportingSourceID,
                                    .Parameter = splitFilter(0),
                                    .Value = splitFilter(1),
                                    .Label = "Reporting Source"
                                }
                            End If
                    End Select

                    ' Keys that match no case, and lookups that found no row, leave resultFilter
                    ' as Nothing and add nothing to the list.
                    If resultFilter IsNot Nothing Then
                        searchFilters.Add(resultFilter)
                    End If
                End If
            Next

            ' The filters are serialized in the order their pairs appeared in the hash.
            Return Json(searchFilters)
        End Function

        ''' <summary>
        ''' Configures LINQ to SQL eager loading so that Datasets come back with their categories,
        ''' regions, municipal areas, file type and reporting source in the same query. This avoids
        ''' a separate query for each association. LINQ to SQL requires these options to be assigned
        ''' before the context runs its first query.
        ''' </summary>
        Protected Sub SetDatasetLoadOptions(context As Data.Metadata.MetadataDataContext)
            Dim options As New System.Data.Linq.DataLoadOptions
            options.LoadWith(Of Data.Metadata.Dataset)(Function(d) d.DATASET_CATEGORies)
            options.LoadWith(Of Data.Metadata.Dataset)(Function(d) d.DatasetRegions)
            options.LoadWith(Of Data.Metadata.Dataset)(Function(d) d.DatasetMunicipalAreas)
            options.LoadWith(Of Data.Metadata.Dataset)(Function(d) d.FileType)
            options.LoadWith(Of Data.Metadata.Dataset)(Function(d) d.ReportingSource)
            ' These second-level options make the Region behind each DatasetRegion, and the
            ' MunicipalArea behind each DatasetMunicipalArea, load along with the join rows.
            options.LoadWith(Of Data.Metadata.DatasetRegion)(Function(dr) dr.Region)
            options.LoadWith(Of Data.Metadata.DatasetMunicipalArea)(Function(dma) dma.MunicipalArea)
            context.LoadOptions = options
        End Sub
    End Class
End Namespace
