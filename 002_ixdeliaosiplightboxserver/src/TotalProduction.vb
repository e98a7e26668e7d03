Public Class TotalProduction

    Private _mineProduction As Decimal
    Private _insituProduction As Decimal
    Private _year As Integer
    Private _inSituYear As Integer
    Private _message As String

    ''' <summary>
    ''' Total Mine Production
    ''' </summary>
    ''' <value>Decimal</value>
    ''' <returns>total mine production</returns>
    Public Property MineProduction() As Decimal
        Get
            Return _mineProduction
        End Get
        Set(ByVal value As Decimal)
            _mineProduction = value
        End Set
    End Property

    ''' <summary>
    ''' Total InSitu Production
    ''' </summary>
    ''' <value>Decimal</value>
    ''' <returns>total InSitu Production</returns>
    Public Property InSituProduction() As Decimal
        Get
            Return _insituProduction
        End Get
        Set(ByVal value As Decimal)
            _insituProduction = value
        End Set
    End Property

    ''' <summary>
    ''' Mine production year
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>The Year</returns>
    Public Property Year() As Integer
        Get
            Return _year
        End Get
        Set(ByVal value As Integer)
            _year = value
        End Set
    End Property

    ''' <summary>
    ''' InSitu production year
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>The Year</returns>
    Public Property InSituYear() As Integer
        Get
            Return _inSituYear
        End Get
        Set(ByVal value As Integer)
            _inSituYear = value
        End Set
    End Property

    ''' <summary>
    ''' Return a message to display between the production stats
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>A message to display</returns>
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property


End Class
