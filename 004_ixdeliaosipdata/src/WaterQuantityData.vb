' Reads river flow, lake level and station data from a data service whose address comes from the
' "waterQuantityDataService" app setting. Each query builds a new context through GetContext. The
' latest-measurement query first looks up a parameter key by its name, then calls the
' GetMeasurements operation for the past three months, sorted newest first.
Imports System.Configuration
Imports ixdelia.osip.data.WaterQuantity

Public Class WaterQuantityData
    Inherits OSIPData
#Region "Enumeration"

    Public Enum MeasurementType
        RiverFlow
        LakeLevel
    End Enum

#End Region

    Public Sub New()
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' Builds a new context and reads the setting again on every call, so no tracked entities are
    ''' shared between queries.
    ''' </summary>
    Private Function GetContext() As WaterQuantityEntities
        Return New WaterQuantityEntities(New Uri(ConfigurationManager.AppSettings("waterQuantityDataService")))
    End Function

#End Region

#Region "Custom Queries"

    ''' <summary>
    ''' Gets the most recent measurement.
    ''' </summary>
    ''' <param name="stationKey">The station key.</param>
    ''' <param name="type">The type of measurement, i.e. River Flow, Water Level</param>
    Public Function GetMostRecentMeasurement(stationKey As Integer, type As MeasurementType) As Measurement
        Dim paramKey As Integer = 0

        Select Case type
            Case MeasurementType.LakeLevel
                paramKey = (From a In GetContext.Parameters
                                Where a.Name = "Water Level"
                                Select a).FirstOrDefault.Key
            Case MeasurementType.RiverFlow
                paramKey = (From a In GetContext.Parameters
                                Where a.Name = "Water Flow"
                                Select a).FirstOrDefault.Key
        End Select

        ' The "s" format gives yyyy-MM-ddTHH:mm:ss. Date.Today sets both bounds to midnight, so
        ' the window runs from three months back up to the start of today.
        Dim filterQuery As String = "stationKey=" & stationKey & _
                                    "&parameterKey=" & paramKey & _
                                    "&from=datetime'" & Date.Today.AddMonths(-3).ToString("s") & _
                                    "'&to=datetime'" & Date.Today.ToString("s") & "'"

        Dim orderByQuery As String = "&$orderby=ReadingDate desc"

        Dim filter As String = filterQuery & orderByQuery

        ' Appends the operation name to the base path. Setting Query replaces any query string the
        ' base address had.
        Dim uriBuilder As New UriBuilder(GetContext.BaseUri)
        uriBuilder.Path &= "/GetMeasurements"
        uriBuilder.Query = filter

        ' The readings are sorted newest first, so the first row is the latest one, or Nothing if
        ' the window is empty.
        Return GetContext.Execute(Of Measurement)(uriBuilder.Uri).ToList.FirstOrDefault
    End Function

    Public Function GetStation(id As Integer) As Station
        Return (From a In GetContext.Stations
                Where a.Id = id).FirstOrDefault
    End Function

    Public Function GetStationName(id As Integer) As String
        Dim station = (From a In GetContext.Stations
                       Where a.Id = id).FirstOrDefault
        If station Is Nothing Then Return Nothing
        Return station.Name
    End Function

#End Region

End Class
