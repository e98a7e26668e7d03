' Reads air-quality data (airsheds, stations, communities and their measurements) from the data
' service whose address is in the airQualityV2DataService app setting. Each public method builds a
' new context through GetContext and runs one query, using Expand where related entities must come
' back in the same response. Queries returned as IEnumerable run when enumerated.
' GetChemicalMeasurements matches its date exactly, so the value from GetReadingDate fits it.
Imports System.Linq.Expressions
Imports System.Configuration
Imports ixdelia.osip.data.AirQualityV2

Public Class AirQualityV2Data
    Inherits OSIPData

    ''' <summary>
    ''' A new context on every call means no tracked state is shared between methods. A missing
    ''' setting passes Nothing to the Uri constructor, which throws.
    ''' </summary>
    Private Function GetContext() As EDWEntities

        Dim context As New EDWEntities(New Uri(ConfigurationManager.AppSettings("airQualityV2DataService")))
        Return context
    End Function

    Public Function GetAirsheds() As IEnumerable(Of Airshed)
        ' The query is not run here; each enumeration sends a new request.
        Return GetContext().Airsheds
    End Function

    Public Function GetStations() As IEnumerable(Of Station)
        Return (From s In GetContext().Stations
                Order By s.Id)
    End Function

    Public Function GetCommunityName(id As Integer) As String
        ' If no community has this id, FirstOrDefault yields Nothing and the result is Nothing.
        Dim cn = (From a In GetContext().Communities
                  Where a.Id = id).FirstOrDefault
        If cn Is Nothing Then Return Nothing
        Return cn.Name
    End Function

    Public Function GetStationName(stationId As Integer) As String

        Dim cn = (From a In GetContext().Stations
                  Where a.Id = stationId).FirstOrDefault
        If cn Is Nothing Then Return Nothing
        Return cn.Name

    End Function
    Public Function GetReadingDate(stationName As String) As Date
        ' Only rows with a non-null Value count, so this is the newest date that has actual data.
        ' With no such row the result is Nothing: the station has no current readings.
        Dim rd = (From a In GetContext().StationMeasurements
                  Where (a.StationName = stationName And a.Value IsNot Nothing)
                  Order By a.ReadingDate Descending).FirstOrDefault
        ' Nothing in a Date function becomes Date's default value (MinValue), so callers must
        ' compare to that, not use Is Nothing.
        If rd Is Nothing Then Return Nothing
        Return rd.ReadingDate.Value
    End Function

    Public Function GetChemicalMeasurements(stationName As String, latestReadingDate As Date) As IEnumerable(Of StationMeasurement)
        ' Equality on ReadingDate keeps only rows at that exact timestamp, with each row's
        ' Parameter loaded alongside it.
        Dim chemicals = (From a In GetContext().StationMeasurements.Expand("Parameter") _
                         Where a.StationName = stationName _
                         Where a.ReadingDate = latestReadingDate _
                         Order By a.ReadingDate Descending)

        Return chemicals
    End Function

    Public Function GetStationWithMonitoredParameters(stationId As Integer) As Station

        ' Gives Nothing for an unknown id; otherwise the station comes with its
        ' MonitoredParameters filled in.
        Dim s = (From a In GetContext().Stations.Expand("MonitoredParameters")
                 Where a.Id = stationId).FirstOrDefault
        Return s

    End Function

    Public Function GetCommunity(id As Integer) As Community
        Dim cn = (From a In GetContext().Communities
                  Where a.Id = id).FirstOrDefault
        Return cn
    End Function


    Public Function GetCommunities() As IEnumerable(Of Community)
        Return GetContext().Communities
    End Function


    Public Function GetStationAQHIMeasurement(stationName As String) As StationMeasurement
        ' Unlike the community lookups, rows with a null Value are not skipped, so the newest AQHI
        ' row may carry no value.
        Dim meas = (From a In GetContext().StationMeasurements
                    Where (a.StationName = stationName And a.ParameterName = "Air Quality Health Index")
                    Order By a.ReadingDate Descending).FirstOrDefault
        Return meas
    End Function

    Public Function GetCommunityAQIMeasurement(name As String) As CommunityMeasurement
        Dim meas = (From a In GetContext().CommunityMeasurements
                    Where (a.CommunityName = name And a.ParameterName = "Air Quality Health Index" And a.Value IsNot Nothing)
                    Order By a.ReadingDate Descending).FirstOrDefault
        Return meas
    End Function

    Public Function GetCommunityAQIMeasurementById(id As Integer) As CommunityMeasurement
        ' Community is expanded because the filter reads Community.Id from the related entity.
        Dim meas = (From a In GetContext().CommunityMeasurements.Expand("Community")
                    Where (a.Community.Id = id And a.ParameterName = "Air Quality Health Index" And a.Value IsNot Nothing)
                    Order By a.ReadingDate Descending).FirstOrDefault
        Return meas
    End Function

    Public Function GetAllCommunityAqhIs() As IEnumerable(Of CommunityAQHI)
        Return GetContext().CommunityAQHIs.Expand("Community")
    End Function

    Public Function GetCommunity(name As String) As Community
        ' This overload matches the exact name and gives Nothing when no community has it.
        Dim cn = GetContext().Communities.FirstOrDefault(Function(c) c.Name = name)
        Return cn
    End Function

End Class
