''' <summary>
''' Describes a water-quantity station by id, name, number, short name and two reading URLs. From
''' the name it also derives whether the station is on a river or a lake, and whether the name
''' mentions both Athabasca and McMurray. WaterType, WaterTypeDisplay and IsAthabascaException are
''' recomputed on every read, so they follow later changes to Name. They require Name to be set,
''' because calling ToLower on a Nothing name throws.
''' </summary>
Public Enum WaterBodyType
    Lake = 0
    River = 1
End Enum

Public Class WaterQuantity
    Private _currentReadingURL As String
    Private _historicReadingURL As String
    Private _id As String
    Private _name As String 'Ex. MUSKEG RIVER NEAR CONRAD
    Private _number As String
    Private _shortName As String 'Ex. MUSKEG
    Private _isAthabascaException As Boolean = False
    Public Property Id() As String
        Get
            Return _id
        End Get
        Set(ByVal value As String)
            _id = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public Property ShortName() As String
        Get
            Return _shortName
        End Get
        Set(ByVal value As String)
            _shortName = value
        End Set
    End Property
    Public Property Number() As String
        Get
            Return _number
        End Get
        Set(ByVal value As String)
            _number = value
        End Set
    End Property

    Public Property CurrentReadingURL() As String
        Get
            Return _currentReadingURL
        End Get
        Set(ByVal value As String)
            _currentReadingURL = value
        End Set
    End Property
    Public Property HistoricReadingURL() As String
        Get
            Return _historicReadingURL
        End Get
        Set(ByVal value As String)
            _historicReadingURL = value
        End Set
    End Property

    Public ReadOnly Property WaterType() As WaterBodyType
        Get
            Return GetWaterType()
        End Get
    End Property
    Public ReadOnly Property WaterTypeDisplay() As String
        Get
            Return GetWaterType().ToString()
        End Get
    End Property
    Public ReadOnly Property IsAthabascaException() As Boolean
        Get
            Return DetermineAthabascaException()
        End Get
    End Property
    Private Function DetermineAthabascaException() As Boolean
        Dim isException As Boolean = False
        ' Both words must appear, ignoring case, anywhere in the name.
        If Me.Name.ToLower.Contains("athabasca") And Me.Name.ToLower.Contains("mcmurray") Then isException = True
        Return isException
    End Function
    ''' <summary>
    ''' "river" is checked before "lake", so a name containing both counts as a river. A name
    ''' containing neither falls through to the enum's default value 0, which is Lake. For example,
    ''' "MUSKEG RIVER NEAR CONRAD" gives River, and WaterTypeDisplay shows "River".
    ''' </summary>
    Private Function GetWaterType() As WaterBodyType
        Dim waterType As WaterBodyType
        Dim lowerCaseName As String = Name.ToLower()

        If lowerCaseName.Contains("river") Then
            waterType = WaterBodyType.River
        ElseIf lowerCaseName.Contains("lake") Then
            waterType = WaterBodyType.Lake
        End If

        Return waterType
    End Function
End Class
