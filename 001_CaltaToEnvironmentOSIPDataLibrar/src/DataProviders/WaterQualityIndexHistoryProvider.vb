Imports CaltaTo.Environment.OSIP.DataLibrary.Data

Namespace DataProviders
''' <summary>
''' Returns the index history, the ratings and the display name of one water quality station,
''' together with the indices chosen for display.
''' </summary>
Public Class WaterQualityIndexHistoryProvider
    Implements IDataProvider

    ''' <summary>
    ''' Gets the water quality index history of the station with the specified Station number
    ''' </summary>
    ''' <param name="parameters">StationNo, Index</param>
    ''' <returns>StationWaterQualityIndexHistory object</returns>
    ''' <remarks></remarks>
    Public Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim result As New Models.ProviderObjects.StationWaterQualityIndexHistory
        Dim q As New DataQueries()

        Dim stationP = parameters.GetParameter("StationNo")
        ' Without StationNo the result comes back empty. ValidateParameters rejects that case
        ' before this point.
        If stationP IsNot Nothing Then
            Dim stationNo = stationP.Value
            ' Only the text before the first slash is used, trimmed. For example, "123 / text"
            ' becomes "123".
            If stationNo.Contains("/") Then
                stationNo = stationNo.Split("/"c).First().Trim()
            End If

            result.Ratings = q.GetWaterQualityRatings()
            result.Records = q.GetWaterQualityIndexHistoryForStation(stationNo)
            Dim s As DataLibrary.Data.WaterQualityService.Station = q.GetWaterQualityStation(stationNo)
            ' If no station is found, StationName stays unset, but the ratings and records are
            ' still returned.
            If s IsNot Nothing Then
                result.StationName = s.StationName & " " & s.Location
            End If

            Dim indexParams = parameters.GetParameters("Index")

            ' Uses the same rules as WaterQualityIndexFilterProvider: the bacterial index by
            ' default, and unknown names ignored.
            If indexParams.Count = 0 Then
                result.IndiciesToShow.ShowBacterialIndex = True
            Else
                For Each p As Models.Parameter In indexParams
                    Select Case p.Value
                        Case "WaterQuality"
                            result.IndiciesToShow.ShowWaterQualityIndex = True
                        Case "Bacterial"
                            result.IndiciesToShow.ShowBacterialIndex = True
                        Case "Metals"
                            result.IndiciesToShow.ShowMetalsIndex = True
                        Case "Nutrient"
                            result.IndiciesToShow.ShowNutrientIndex = True
                        Case "Pesticide"
                            result.IndiciesToShow.ShowPesticideIndex = True
                    End Select
                Next
            End If


        End If

        Return result
    End Function

    ''' <summary>
    ''' Get the URL to access the OData for this provider's data
    ''' </summary>
    ''' <param name="parameters">Parameters specified by the user/application. Typically this function
    ''' can be ignored by providers, except for the FilteringProvider provider.</param>
    ''' <returns>URL to provider's data source</returns>
    ''' <remarks></remarks>
    Public Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim q As New DataQueries()
        Dim lnk As New Models.ProviderObjects.ODataLinks
        Dim links(1) As String
        ' Links to the water quality feed. The parameters are not used.
        links(0) = q.GetWaterQualityODataURL()
        lnk.ODataLink = links.ToList()
        Return lnk
    End Function

    ''' <summary>
    ''' Get the type of object the provider returns
    ''' </summary>
    ''' <value></value>
    ''' <returns>Type of object the provider returns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Type() As Object Implements IDataProvider.Type
        Get
            Return GetType(DataLibrary.Models.ProviderObjects.StationWaterQualityIndexHistory)
        End Get
    End Property

    ''' <summary>
    ''' Validate the parameters before retrieving data
    ''' </summary>
    ''' <param name="parameters">The parameters to validate</param>
    ''' <param name="errorMessage">Any error messages to pass back to the user. This param is passed by reference.</param>
    ''' <returns>True if the parameters passed validation, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Dim stationP = parameters.GetParameter("StationNo")
        ' Only the presence of StationNo is checked, so an empty or unknown station number passes.
        If stationP Is Nothing Then
            errorMessage = "No Station Number specified"
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
