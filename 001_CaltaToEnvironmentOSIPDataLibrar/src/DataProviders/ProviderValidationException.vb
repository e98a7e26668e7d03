' Exception for a failed parameter check that keeps the rejecting provider and the parameters it
' received alongside the message; both are set in the constructor and exposed read-only.
Namespace DataProviders
Public Class ProviderValidationException
    Inherits Exception

    Private _Provider As IDataProvider
    Private _Parameters As List(Of Models.Parameter)

    Public Sub New(errorMsg As String, provider As IDataProvider, filters As List(Of Models.Parameter))
        MyBase.New(errorMsg)
        _Provider = provider
        _Parameters = filters
    End Sub

    Public ReadOnly Property Provider() As IDataProvider
        Get
            Return _Provider
        End Get
    End Property

    Public ReadOnly Property Parameters() As List(Of Models.Parameter)
        Get
            Return _Parameters
        End Get
    End Property

End Class
End Namespace
