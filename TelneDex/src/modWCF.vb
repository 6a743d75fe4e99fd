' Supplies a callback with the signature of a server-certificate validation delegate.
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Net.ServicePointManager
Imports System.Security.Cryptography

Module modWCF

    ''' <summary>
    ''' Returns True only when sslPolicyErrors is None; any name, chain or missing-certificate error
    ''' returns False.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

End Module
