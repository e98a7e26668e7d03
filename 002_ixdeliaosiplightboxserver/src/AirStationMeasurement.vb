' Holds one air-monitoring station's descriptive data (names, location, type, links) and its
' latest reading (index value, health-risk text, determinant parameter and reading time), and
' turns that reading time into a relative "Last updated N units ago" message. Each property reads
' and writes its own backing field with no validation. LastUpdated is the only derived value: it
' passes ReadingDate to GetLastUpdatedDisplay each time it is read, so the text depends on the
' clock at the moment of reading.
Imports System.Web
Public Enum EmissionsFacilityType
    RegulatedOperator
    Reporter
    NotReporting
    NotOperating
    Unknown
End Enum

Public Class AirStationMeasurement
    Private _Id As Integer
    ''' <summary>
    ''' Both flags start as False until a caller sets them.
    ''' </summary>
    Private _hasData As Boolean = False
    Private _monitorsAQI As Boolean = False

    Private _aqhiValue As Decimal
    ''' <summary>
    ''' Both text fields start as "Unknown", so a station without a reading still shows readable
    ''' text instead of Nothing.
    ''' </summary>
    Private _healthRisk As String = "Unknown"
    Private _determinantParameter As String = "Unknown"

    ''' <summary>
    ''' A DateTime left unset keeps its default value (DateTime.MinValue), and GetLastUpdatedDisplay
    ''' treats that value as "no reading".
    ''' </summary>
    Private _readingDate As DateTime

    Private _stationName As String
    Private _communityStationName As String
    Private _abbreviation As String
    Private _type As String
    Private _description As String
    Private _url As String
    Private _latitude As Nullable(Of Decimal)
    Private _longitude As Nullable(Of Decimal)
    Private _elevation As String
    Private _address As String
    Private _airshedName As String

    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property

    Public Property HasData() As Boolean
        Get
            Return _hasData
        End Get
        Set(ByVal value As Boolean)
            _hasData = value
        End Set
    End Property

    Public Property MonitorsAQI() As Boolean
        Get
            Return _monitorsAQI
        End Get
        Set(ByVal value As Boolean)
            _monitorsAQI = value
        End Set
    End Property

    Public Property AQHIValue() As Decimal
        Get
            Return _aqhiValue
        End Get
        Set(ByVal value As Decimal)
            _aqhiValue = value
        End Set
    End Property

    Public Property HealthRisk() As String
        Get
            Return _healthRisk
        End Get
        Set(ByVal value As String)
            _healthRisk = value
        End Set
    End Property

    Public Property DeterminantParameter() As String
        Get
            Return _determinantParameter
        End Get
        Set(ByVal value As String)
            _determinantParameter = value
        End Set
    End Property

    Public Property ReadingDate() As DateTime
        Get
            Return _readingDate
        End Get
        Set(ByVal value As DateTime)
            _readingDate = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing is cached: each read compares ReadingDate with DateTime.Now again, so two reads a
    ''' minute apart can return different text.
    ''' </summary>
    Public ReadOnly Property LastUpdated() As String
        Get
            Return GetLastUpdatedDisplay(ReadingDate)
        End Get

    End Property
    Public Property StationName() As String
        Get
            Return _stationName
        End Get
        Set(ByVal value As String)
            _stationName = value
        End Set
    End Property

    Public Property CommunityStationName() As String
        Get
            Return _communityStationName
        End Get
        Set(ByVal value As String)
            _communityStationName = value
        End Set
    End Property

    Public Property Abbreviation() As String
        Get
            Return _abbreviation
        End Get
        Set(ByVal value As String)
            _abbreviation = value
        End Set
    End Property

    Public Property AirshedName() As String
        Get
            Return _airshedName
        End Get
        Set(ByVal value As String)
            _airshedName = value
        End Set
    End Property
    Public Property Type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property

    Public Property Latitude() As Nullable(Of Decimal)
        Get
            Return _latitude
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _latitude = value
        End Set
    End Property

    Public Property Longitude() As Nullable(Of Decimal)
        Get
            Return _longitude
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _longitude = value
        End Set
    End Property

    Public Property Elevation() As String
        Get
            Return _elevation
        End Get
        Set(ByVal value As String)
            _elevation = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Only the station name is set here; every other member keeps its field default.
    ''' </summary>
    Public Sub New(ByVal stationName As String)
        _stationName = stationName
    End Sub

#Region "Private Methods"
    ''' <summary>
    ''' Picks the largest non-zero unit of the elapsed time (days, then hours, then minutes) and
    ''' formats it. For example, 2 days 5 hours gives "Last updated 2 days ago.", 1 hour 30 minutes
    ''' gives "Last updated 1 hour ago.", 45 minutes gives "Last updated 45 minutes ago.", and 1
    ''' minute gives "Last updated 1 minute ago.".
    ''' </summary>
    Private Function GetLastUpdatedDisplay(ByVal lastUpdatedDateTime As DateTime) As String
        ' Default display message
        Dim returnString As String = "Last updated unknown."
        Dim displayMinutes As Integer
        Dim displayHours As Integer
        Dim displayDays As Integer

        ' Set the current Date/Time
        Dim CurrDateTime As DateTime = DateTime.Now

        ' Calculate the difference between the current Date/Time and last updated Date/Time
        Dim DiffDateTime As TimeSpan

        ' Only proceed if the station's lastUpdated DateTime object has a value
        Dim displayIn As String = "minutes"
        ' In VB, comparing a DateTime with Nothing compares it with DateTime's default value. An
        ' unset ReadingDate therefore skips the calculation and keeps the "unknown" message.
        If lastUpdatedDateTime <> Nothing Then
            DiffDateTime = CurrDateTime.Subtract(lastUpdatedDateTime)

            ' These are the components of the TimeSpan, not its totals. For 1 day 3 hours 0
            ' minutes, Days = 1, Hours = 3 and Minutes = 0, which is why the checks below test
            ' days first.
            displayMinutes = DiffDateTime.Minutes
            displayHours = DiffDateTime.Hours
            displayDays = DiffDateTime.Days

            Dim displayTime As Integer = displayMinutes

            If displayDays > 0 Then
                If displayDays > 1 Then
                    displayIn = "days"
                Else
                    displayIn = "day"
                End If
                displayTime = displayDays
            ElseIf displayHours > 0 Then
                If displayHours > 1 Then
                    displayIn = "hours"
                Else
                    displayIn = "hour"
                End If
                displayTime = displayHours
            Else
                ' Below two minutes the singular unit is used, so 0 and 1 both read as "minute".
                ' From 2 minutes on, the "minutes" default set above stays.
                If displayMinutes < 2 Then
                    displayIn = "minute"
                End If
            End If

            If displayMinutes > 59 Then
                displayIn = "hours"
                displayTime = displayHours
                If displayHours > 24 Then
                    displayIn = "days"
                    displayTime = displayDays
                End If

            End If

            ' The "0" format prints the number without leading zeros.
            returnString = String.Format("Last updated {0} {1} ago.", displayTime.ToString("0"), displayIn)

        End If

        ' Either the formatted relative time or the default message when no reading date was set.
        Return returnString
    End Function
#End Region
End Class
