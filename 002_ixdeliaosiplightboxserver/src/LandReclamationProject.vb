''' <summary>
''' Reclamation data for one project. Values holds one entry per LandReclamationValue and starts as
''' an empty list.
''' </summary>
Public Class LandReclamationProject

    ''' <summary>
    ''' The Values getter returns this same list object, so items a caller adds or removes through
    ''' it change this project directly.
    ''' </summary>
    Private _values As New List(Of LandReclamationValue)
    Private _website As String
    Private _name As String
    Private _operatorName As String
    ''' <summary>
    ''' A new project reads IsInSitu as False until a caller sets it.
    ''' </summary>
    Private _isInSitu As Boolean = False
    ''' <summary>
    ''' Name, Website, OperatorName and ProjectSpecificURL start as Nothing. They store any string,
    ''' including Nothing or empty, with no validation and no link to each other.
    ''' </summary>
    Private _projectSpecificUrl As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Website() As String
        Get
            Return _website
        End Get
        Set(ByVal value As String)
            _website = value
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

    Public Property ProjectSpecificURL() As String
        Get
            Return _projectSpecificUrl
        End Get
        Set(ByVal value As String)
            _projectSpecificUrl = value
        End Set
    End Property

    Public Property Values() As List(Of LandReclamationValue)
        Get
            ' Callers get the live list rather than a snapshot, so two callers reading Values
            ' share one list.
            Return _values
        End Get
        Set(ByVal value As List(Of LandReclamationValue))
            ' Replacing the list drops the starting instance. Assigning Nothing makes Values
            ' Nothing.
            _values = value
        End Set
    End Property

    Public Property IsInSitu() As Boolean
        Get
            Return _isInSitu
        End Get
        Set(ByVal value As Boolean)
            _isInSitu = value
        End Set
    End Property
End Class
