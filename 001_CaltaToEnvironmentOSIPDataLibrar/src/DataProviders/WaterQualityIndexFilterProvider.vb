Namespace DataProviders
''' <summary>
''' Turns the Index parameters into flags that say which water quality indices to display.
''' </summary>
Public Class WaterQualityIndexFilterProvider
    Implements IDataProvider

    ''' <summary>
    ''' Get the index to show
    ''' </summary>
    ''' <param name="parameters">Index: WaterQuality, Bacterial, Metals, Pesticide, Nutrient</param>
    ''' <returns> List of index to show</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim result As New Models.ProviderObjects.WaterQualityIndexFilter

        Dim indexParams = parameters.GetParameters("Index")

        ' With no Index parameter, only the bacterial index is shown.
        If indexParams.Count = 0 Then
            result.ShowBacterialIndex = True
        Else
            For Each p As Models.Parameter In indexParams
                ' Unrecognised values are ignored, and a repeated value just sets the same flag
                ' again. If every value is unrecognised, no index is shown, which differs from the
                ' default when no parameter is given.
                Select Case p.Value
                    Case "WaterQuality"
                        result.ShowWaterQualityIndex = True
                    Case "Bacterial"
                        result.ShowBacterialIndex = True
                    Case "Metals"
                        result.ShowMetalsIndex = True
                    Case "Nutrient"
                        result.ShowNutrientIndex = True
                    Case "Pesticide"
                        result.ShowPesticideIndex = True
                End Select
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing because this provider exposes no OData link.
    ''' </summary>
    Public Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Return Nothing
    End Function

    ''' <summary>
    ''' Get the type of object the provider returns
    ''' </summary>
    ''' <value></value>
    ''' <returns>Type of object the provider returns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(Models.ProviderObjects.WaterQualityIndexFilter)
        End Get
    End Property

    ''' <summary>
    ''' Validate the parameters before retrieving data
    ''' </summary>
    ''' <param name="parameters">The parameters to validate</param>
    ''' <param name="errorMessage">Any error messages to pass back to the user. This param is passed by reference.</param>
    ''' <returns>True if the parameters passed validation, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function ValidateParameters(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        ' Always True, because GetData skips index names it does not recognise.
        Return True
    End Function
End Class
End Namespace
