' Assembles the choices and current selections for an air quality exceedances filter. GetData
' pulls pollutants and stations restricted to fixed ID lists, plus every collection period. It
' then copies any PollutantID, StationID and PeriodID parameters into the selected lists.
' Selections are passed through as given and are not checked against the pollutants, stations or
' periods on offer.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.DataProviders

Namespace DataProviders

    Public Class ExceendancesFilterProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data As New DataQueries
            Dim filter = New ProviderObjects.ExceedancesPollutantsStationsFilter
            ' The filter offers only pollutants whose IDs appear in this list, and only stations
            ' in the next one; adding an option means adding its ID here.
            Dim validModelIDs = New String() {"42604", "45201", "42101",
                                              "11201", "45203", "43203",
                                              "42402", "42602", "44201",
                                              "81104", "45220", "42401",
                                              "45202"}

            Dim validStationIDs = New Integer() {1071, 1065, 1070, 1064, 1174, 1165, 1168, 1037, 1028, 1142, 1225, 1066, 1067, 1068, 1069, 1072, 1074, 1166, 1167, 1170, 1076, 1073, 1075, 1226, 1244, 1163, 1164, 1029, 1036, 1039, 1157, 1159, 1161, 1162, 1033, 1092, 1052, 1053, 1054, 1057, 1058, 1059, 1241, 1320, 1061, 1062, 1063, 1055, 1250, 1056, 1487, 1489, 1221, 1049, 1156, 1158, 1034, 1048, 1420, 1379}

            Dim tempPollutants = data.GetAQPollutants(validModelIDs.ToList())
            ' Projects each row to its Id and Name, and Distinct then keeps one copy of any
            ' identical Id and Name pair in the query result.
            Dim pollutants = (From p In tempPollutants
                              Select Id = p.Id,
                                     Name = p.Name).Distinct.ToList()

            filter.Pollutants = New Dictionary(Of String, String)

            For Each pollutant In pollutants
                ' Dictionary.Add throws if two rows share an Id but differ in Name, because
                ' Distinct only merged identical pairs.
                filter.Pollutants.Add(pollutant.Id, pollutant.Name)
            Next

            filter.Stations = data.GetAQStations(validStationIDs.ToList())
            filter.CollectionPeriods = data.GetAllAQCollectionPeriods()


            Dim selectedPollutantIDs = parameters.GetParameters("PollutantID")
            Dim selectedStationIDs = parameters.GetParameters("StationID")
            Dim selectedPollPeriodIDs = parameters.GetParameters("PeriodID")

            ' Each selection list is assigned only when its parameter appears; otherwise the
            ' property keeps whatever default the filter object has.
            If selectedPollutantIDs.Count > 0 Then
                filter.SelectedPollutants = (From p In selectedPollutantIDs Select p.Value).ToList
            End If
            If selectedStationIDs.Count > 0 Then
                ' Station IDs are converted with CInt, so a non-numeric StationID value throws
                ' here; pollutant and period IDs stay strings.
                filter.SelectedStations = (From s In selectedStationIDs Select CInt(s.Value)).ToList
            End If
            If selectedPollPeriodIDs.Count > 0 Then
                filter.SelectedPeriods = (From s In selectedPollPeriodIDs Select s.Value).ToList
            End If

            Return filter
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries
            Dim odata = New ProviderObjects.ODataLinks() With { _
                     .ODataLink = New List(Of String) From {
                         data.GetAQODataURL(),
                         Nothing
                     }
                 }

            Return odata
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(ProviderObjects.ExceedancesPollutantsStationsFilter)
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
