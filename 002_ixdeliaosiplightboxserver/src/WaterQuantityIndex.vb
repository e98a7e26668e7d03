''' <summary>
''' Pairs a station id with a water-quantity rating code and an optional current flow. CurrentFlow
''' is Nullable, so a missing flow reading stays distinct from a flow of zero. All values are stored
''' as given, without validation.
''' </summary>
Public Class WaterQuantityIndex
    Private _stationId As String
    Private _waterQualityIndex As String
    Private _currentFlow As Nullable(Of Decimal)

    Public Property StationId() As String
        Get
            Return _stationId
        End Get
        Set(ByVal value As String)
            _stationId = value
        End Set
    End Property

    Public Property WaterQuantityIndexRatingCode() As String
        Get
            Return _waterQualityIndex
        End Get
        Set(ByVal value As String)
            _waterQualityIndex = value
        End Set
    End Property

    Public Property CurrentFlow() As Nullable(Of Decimal)
        Get
            Return _currentFlow
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _currentFlow = value
        End Set
    End Property

End Class
