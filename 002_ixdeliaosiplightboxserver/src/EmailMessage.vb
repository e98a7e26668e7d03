Imports System.ComponentModel.DataAnnotations
Public Class EmailMessage

    Private _name As String
    Private _emailAddress As String
    Private _message As String
    Private _messageSent As Boolean

    ''' <summary>
    ''' MVC model binding runs this attribute and rejects null, empty or whitespace-only input. It
    ''' records the message in ModelState, which the contact POST action checks.
    ''' </summary>
    <Required(ErrorMessage:="Name Required")>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    <Required(ErrorMessage:="Email Address Required")>
    <RegularExpression("\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*", _
                ErrorMessage:="Email Address Invalid")> _
    Public Property EmailAddress() As String
        Get
            Return _emailAddress
        End Get
        Set(ByVal value As String)
            _emailAddress = value
        End Set
    End Property

    <Required(ErrorMessage:="Message Required")> _
    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    ''' <summary>
    ''' Carries no validation. The controller sets it to True only after a valid submission has been
    ''' handed to SendMessage, so the view can show a confirmation.
    ''' </summary>
    Public Property MessageSent() As Boolean
        Get
            Return _messageSent
        End Get
        Set(ByVal value As Boolean)
            _messageSent = value
        End Set
    End Property

    ''' <summary>
    ''' Starts the strings as empty rather than Nothing, so a new form renders blank fields.
    ''' </summary>
    Public Sub New()
        _name = String.Empty
        _emailAddress = String.Empty
        _message = String.Empty
        _messageSent = False
    End Sub
    Public Sub New(ByVal name As String, ByVal emailAddress As String, ByVal message As String)
        _name = String.Empty
        _emailAddress = String.Empty
        _message = String.Empty
        _messageSent = False
        _name = name
        _emailAddress = emailAddress
        _message = message
        _messageSent = False
    End Sub

End Class
