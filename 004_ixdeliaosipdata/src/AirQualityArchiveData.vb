Imports System.Configuration
Imports ixdelia.osip.data.AirQualityArchive

''' <summary>
''' Reads the air quality archive (stations and their measurements before AQHI), the archive
''' counterpart of AirQualityV2Data.
''' </summary>
Public Class AirQualityArchiveData
    Inherits OSIPData

    Private Function GetContext() As AQArchiveEntities
        Return New AQArchiveEntities(New Uri(ConfigurationManager.AppSettings("airQualityArchiveDataService")))
    End Function

    Public Function GetStationName(stationId As Integer) As String
        Return (From s In GetContext().Stations
                Where s.Id = stationId).FirstOrDefault.Name
    End Function

    ''' <summary>
    ''' Every station as an { Id, Name } pair, ordered by name.
    ''' </summary>
    Public Function GetAllStationIdNames() As List(Of Object)
        Return (From s In GetContext().Stations.AsEnumerable
                Order By s.Name
                Select CObj(New With {s.Id, s.Name})).ToList
    End Function

    ''' <summary>
    ''' The end time of the station's newest archived measurement.
    ''' </summary>
    Public Function GetReadingDate(stationName As String) As Date
        Return (From m In GetContext().Measurements
                Where m.StationName = stationName
                Order By m.EndDateTime Descending).FirstOrDefault.EndDateTime.Value
    End Function

    Public Function GetChemicalMeasurements(stationName As String, latestReadingDate As Date) As IEnumerable(Of Measurement)
        Return From m In GetContext().Measurements.Expand("Parameter")
               Where m.StationName = stationName
               Where m.EndDateTime = latestReadingDate
    End Function

End Class
