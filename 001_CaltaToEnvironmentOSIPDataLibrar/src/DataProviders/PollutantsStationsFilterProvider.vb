Namespace DataProviders
''' <summary>
''' Supplies a fixed set of stations and pollutants as filter choices, along with whichever of them
''' the request has selected.
''' </summary>
Public Class PollutantsStationsFilterProvider
    Implements IDataProvider

    ''' <summary>
    ''' Get the lists of all stations and pollutants to filter the Open Government API
    ''' </summary>
    ''' <param name="parameters">PollutantID(s) and StationID(s) for display purposes</param>
    ''' <returns>PollutantsStationsFilter object</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim d As New Data.DataQueries()
        Dim result As New Models.ProviderObjects.PollutantsStationsFilter

        ' These IDs decide which pollutants and stations are offered. Selected values from the
        ' request are not checked against these lists.
        Dim pollutantIDs As New List(Of String) From {"44201", "A0071", "45201", "42603", "42101", "81104", "42401", "42402", "43911", "A0080"}
        Dim stationIDs As New List(Of Integer) From {1071, 1065, 1070, 1064, 1174, 1165, 1168, 1037, 1028, 1142, 1225, 1066, 1067, 1068, 1069, 1072, 1074, 1166, 1167, 1170, 1076, 1073, 1075, 1226, 1244, 1163, 1164}

        result.Pollutants = d.GetAQPollutants(pollutantIDs.ToList())
        result.Stations = d.GetAQStations(stationIDs.ToList())

        Dim pollutantParameters = parameters.GetParameters("PollutantID")
        Dim stationParameters = parameters.GetParameters("StationID")

        ' The selections are set only when the request names at least one value. Otherwise they
        ' keep their default values.
        If pollutantParameters.Count > 0 Then
            result.SelectedPollutants = pollutantParameters.Select(Function(p) p.Value).ToList()
        End If

        If stationParameters.Count > 0 Then
            ' CInt throws on a StationID value that is not numeric.
            result.SelectedStations = stationParameters.Select(Function(s) CInt(s.Value)).ToList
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
        ' This link always points at the air quality feed, whatever parameters are passed.
        Dim d As New Data.DataQueries
        Dim lnk As New Models.ProviderObjects.ODataLinks
        Dim links(1) As String
        links(0) = d.GetAQODataURL()
        lnk.ODataLink = links.ToList()
        Return lnk
    End Function

    ''' <summary>
    ''' Validate the parameters before retrieving data
    ''' </summary>
    ''' <param name="parameters">The parameters to validate</param>
    ''' <param name="errorMessage">Any error messages to pass back to the user. This param is passed by reference.</param>
    ''' <returns>True if the parameters passed validation, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function ValidateParameters(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        ' Always True, because parameters are only used to mark selections.
        Return True
    End Function

    ''' <summary>
    ''' Get the type of object the provider returns
    ''' </summary>
    ''' <value></value>
    ''' <returns>Type of object the provider returns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(Models.ProviderObjects.PollutantsStationsFilter)
        End Get
    End Property
End Class
End Namespace
