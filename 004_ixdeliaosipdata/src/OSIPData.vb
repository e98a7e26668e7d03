' Base for the data classes; each construction installs a process-wide certificate check that
' accepts a server certificate only when no SSL policy error was found.
Imports System.Data.Services.Client

Imports ixdelia.osip.data.OilSandsApi
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net



Public MustInherit Class OSIPData

    Public Sub New()
        ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf RemoteCertValidate)
    End Sub

    Private Shared Function RemoteCertValidate(ByVal sender As Object, ByVal cert As X509Certificate, ByVal chain As X509Chain, ByVal [error] As SslPolicyErrors) As Boolean
        Return [error] = SslPolicyErrors.None
    End Function

End Class
