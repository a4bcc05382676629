' Stand-in for the outside component's certificate store (no COM here): it reads the real store
' through .NET's X509Store.
Imports System.Security.Cryptography.X509Certificates

Public Class CertificateStoreClass
    Public Name As String
    Public Location As StoreLocationConstants
    Public Certificates As New CertificateList

    ' Reads the certificates of the named store again.
    Public Sub Refresh()
        Dim storeName As StoreName
        Dim where As StoreLocation = If(Location = StoreLocationConstants.locationLocalMachine, StoreLocation.LocalMachine, StoreLocation.CurrentUser)
        ' Windows store names ignore case; Mono keeps each store in a folder of its exact name.
        Dim store As X509Store = If([Enum].TryParse(Name, True, storeName), New X509Store(storeName, where), New X509Store(Name, where))
        store.Open(OpenFlags.ReadOnly)
        Certificates = New CertificateList
        For Each x As X509Certificate2 In store.Certificates
            Certificates.Add(New StoreCertificate(x))
        Next
        store.Close()
    End Sub
End Class

Public Class CertificateList
    Inherits List(Of Certificate)
End Class

Friend Class StoreCertificate
    Implements Certificate

    Private ReadOnly cert As X509Certificate2

    Public Sub New(cert As X509Certificate2)
        Me.cert = cert
    End Sub

    Public ReadOnly Property SerialNumber As String Implements Certificate.SerialNumber
        Get
            Return cert.SerialNumber
        End Get
    End Property

    Public ReadOnly Property IssuedBy As String Implements Certificate.IssuedBy
        Get
            Return cert.GetNameInfo(X509NameType.SimpleName, True)
        End Get
    End Property
End Class
