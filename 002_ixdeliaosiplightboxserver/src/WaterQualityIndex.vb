''' <summary>
''' Pairs a station id with a water-quality rating code. Both are plain strings stored as given,
''' with no validation or conversion.
''' </summary>
Public Class WaterQualityIndex
    Private _stationId As String
    Private _waterQualityIndex As String

    Public Property StationId() As String
        Get
            Return _stationId
        End Get
        Set(ByVal value As String)
            _stationId = value
        End Set
    End Property

    Public Property WaterQualityIndexRatingCode() As String
        Get
            Return _waterQualityIndex
        End Get
        Set(ByVal value As String)
            _waterQualityIndex = value
        End Set
    End Property
End Class
