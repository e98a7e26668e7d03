''' <summary>
''' Holds one named set of land figures as plain get/set properties with no logic: reclaimed,
''' disturbed and cleared amounts, a withheld security amount with its own year, and a text field
''' for security fund group projects. Every numeric field is nullable, so a missing figure stays
''' Nothing instead of becoming zero. Callers must check HasValue before doing arithmetic or
''' displaying a value. Year and SecurityWithheldYear are kept separately, so the security figure
''' can refer to a different year from the land amounts. Double? and Nullable(Of Double) are the
''' same type, so SecurityWithheld behaves exactly like the other amounts.
''' </summary>
Public Class LandReclamationValue

    Private _reclaimed As Double?
    Private _disturbed As Double?
    Private _cleared As Double?
    Private _securityWithheld As Nullable(Of Double)
    Private _name As String
    Private _year As Nullable(Of Integer)
    Private _securityWithheldYear As Nullable(Of Integer)
    Private _securityFundGroupProjects As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Year() As Nullable(Of Integer)
        Get
            Return _year
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _year = value
        End Set
    End Property

    Public Property Reclaimed() As Double?
        Get
            Return _reclaimed
        End Get
        Set(ByVal value As Double?)
            _reclaimed = value
        End Set
    End Property

    Public Property Disturbed() As Double?
        Get
            Return _disturbed
        End Get
        Set(ByVal value As Double?)
            _disturbed = value
        End Set
    End Property

    Public Property Cleared() As Double?
        Get
            Return _cleared
        End Get
        Set(ByVal value As Double?)
            _cleared = value
        End Set
    End Property

    Public Property SecurityWithheld() As Double?
        Get
            Return _securityWithheld
        End Get
        Set(ByVal value As Double?)
            _securityWithheld = value
        End Set
    End Property

    Public Property SecurityWithheldYear() As Nullable(Of Integer)
        Get
            Return _securityWithheldYear
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _securityWithheldYear = value
        End Set
    End Property

    Public Property SecurityFundGroupProjects() As String
        Get
            Return _securityFundGroupProjects
        End Get
        Set(ByVal value As String)
            _securityFundGroupProjects = value
        End Set
    End Property

End Class
