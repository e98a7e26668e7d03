''' <summary>
''' Holds a project's id, company name, base type and three flags, and builds a composite key in
''' Type by appending suffixes to ProjType in a fixed order: "Cogen" (with no hyphen), then "-IU",
''' then "-Active". All flags default to False.
''' </summary>
Public Class ProjectType
    Private _projectId As Integer
    Private _isCogen As Boolean = False
    Private _isActive As Boolean = False
    Private _isIU As Boolean = False
    Private _companyName As String
    Private _projectType As String
   Public Property ProjType() As String
        Get
            Return _projectType
        End Get
        Set(ByVal value As String)
            _projectType = value
        End Set
    End Property
    ''' <summary>
    ''' Recomputed on every read. For example, ProjType "Mine" with IsCogen and IsActive set gives
    ''' "MineCogen-Active". The &amp; operator treats a Nothing ProjType as empty, so IsIU alone
    ''' gives "-IU", and with no flags set the result is ProjType unchanged.
    ''' </summary>
    Public ReadOnly Property Type() As String
        Get
            Dim lightboxType As String
            lightboxType = ProjType
            If IsCogen = True Then lightboxType = lightboxType & "Cogen"
            If IsIU = True Then lightboxType = lightboxType & "-IU"
            If IsActive = True Then lightboxType = lightboxType & "-Active"

            Return lightboxType
        End Get
    End Property
    Public Property ProjectId() As Integer
        Get
            Return _projectId
        End Get
        Set(ByVal value As Integer)
            _projectId = value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            Return _companyName
        End Get
        Set(ByVal value As String)
            _companyName = value
        End Set
    End Property
    Public Property IsCogen() As Boolean
        Get
            Return _isCogen
        End Get
        Set(ByVal value As Boolean)
            _isCogen = value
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
    Public Property IsIU() As Boolean
        Get
            Return _isIU
        End Get
        Set(ByVal value As Boolean)
            _isIU = value
        End Set
    End Property

End Class
