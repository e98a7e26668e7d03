''' <summary>
''' Status properties for a Project
''' </summary>
Public Class ProjectStatus

    ''' <summary>
    ''' Id and ApiId are non-nullable Integers. An unassigned one reads as 0, so callers cannot tell
    ''' "not set" from a real zero.
    ''' </summary>
    Private _id As Integer
    Private _apiId As Integer
    ''' <summary>
    ''' StatusGroup and Status are free text with no validation or fixed set of values enforced
    ''' here.
    ''' </summary>
    Private _statusGroup As String
    ''' <summary>
    ''' The Boolean flags default to False when never assigned.
    ''' </summary>
    Private _isActive As Boolean
    Private _isIU As Boolean
    Private _status As String
    Private _operatorName As String
    Private _projectDisplayName As String
    ''' <summary>
    ''' Latitude and Longitude are nullable, so a project without coordinates keeps Nothing. Check
    ''' both HasValue before using them as a position.
    ''' </summary>
    Private _latitude As Nullable(Of Decimal)
    Private _longitude As Nullable(Of Decimal)
    Private _industryType As String

    ''' <summary>
    ''' Every property is a plain pass-through to its field, with no validation or change
    ''' notification.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property


    Public Property ApiId() As Integer
        Get
            Return _apiId
        End Get
        Set(ByVal value As Integer)
            _apiId = value
        End Set
    End Property


    Public Property StatusGroup() As String
        Get
            Return _statusGroup
        End Get
        Set(ByVal value As String)
            _statusGroup = value
        End Set
    End Property

    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get
        Set(ByVal value As Boolean)
            _isActive = value
        End Set
    End Property

    ''' <summary>
    ''' The name is lower-case, unlike the others. VB calls are case-insensitive, but anything
    ''' binding by reflected name sees "isIU" exactly, so renaming it changes that name.
    ''' </summary>
    Public Property isIU() As Boolean
        Get
            Return _isIU
        End Get
        Set(ByVal value As Boolean)
            _isIU = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property

    Public Property OperatorName() As String
        Get
            Return _operatorName
        End Get
        Set(ByVal value As String)
            _operatorName = value
        End Set
    End Property

    Public Property ProjectDisplayName() As String
        Get
            Return _projectDisplayName
        End Get
        Set(ByVal value As String)
            _projectDisplayName = value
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

    Public Property IndustryType() As String
        Get
            Return _industryType
        End Get
        Set(ByVal value As String)
            _industryType = value
        End Set
    End Property
End Class
