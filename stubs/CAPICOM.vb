' Stand-in for CAPICOM's Store and Certificate (a Windows COM library, not on this machine): the
' members the program calls, read from .NET's X509Store. Under Mono, "certmgr -add -c My file.cer"
' puts a certificate into the current user's "My" store.
Imports System.Security.Cryptography.X509Certificates

Namespace Global.CAPICOM

    Public Class Store
        Implements IStore3

        Private ReadOnly Items As New Certificates

        ''' <summary>
        ''' OpenMode is ignored and the .NET store is always opened read-only. Any location other
        ''' than the local machine store, CAPICOM's memory and Active Directory stores included,
        ''' reads the current user's store.
        ''' </summary>
        Public Sub Open(Optional ByVal StoreLocation As CAPICOM_STORE_LOCATION = CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, Optional ByVal StoreName As String = "My", Optional ByVal OpenMode As CAPICOM_STORE_OPEN_MODE = CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY) Implements IStore3.Open
            Dim X509 As New X509Store(StoreName, If(StoreLocation = CAPICOM_STORE_LOCATION.CAPICOM_LOCAL_MACHINE_STORE, Security.Cryptography.X509Certificates.StoreLocation.LocalMachine, Security.Cryptography.X509Certificates.StoreLocation.CurrentUser))
            X509.Open(OpenFlags.ReadOnly)
            Items.Clear()
            For Each Cert As X509Certificate2 In X509.Certificates
                Items.Add(New Certificate(Cert))
            Next
            X509.Close()
        End Sub

        Public ReadOnly Property Certificates As ICertificates Implements IStore3.Certificates, IStore2.Certificates, IStore.Certificates
            Get
                Return Items
            End Get
        End Property

        Public Sub Close() Implements IStore3.Close
            Items.Clear()
        End Sub
    End Class

    Public Class Certificates
        Inherits List(Of Certificate)
        Implements ICertificates

        Private ReadOnly Property ItemAt(ByVal Index As Integer) As Object Implements ICertificates.Item
            Get
                ' CAPICOM counts from 1.
                Return Me(Index - 1)
            End Get
        End Property

        Private Function GetItems() As IEnumerator Implements ICertificates.GetEnumerator, IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Certificate
        Private ReadOnly Cert As X509Certificate2

        Friend Sub New(ByVal Cert As X509Certificate2)
            Me.Cert = Cert
        End Sub

        Public Function GetInfo(ByVal InfoType As CAPICOM_CERT_INFO_TYPE) As String
            Select Case InfoType
                Case CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME, CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_SIMPLE_NAME
                    Return Cert.GetNameInfo(X509NameType.SimpleName, InfoType = CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_SIMPLE_NAME)
                Case CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_DNS_NAME, CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME
                    Return Cert.GetNameInfo(X509NameType.DnsName, InfoType = CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                Case CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_EMAIL_NAME, CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_EMAIL_NAME
                    Return Cert.GetNameInfo(X509NameType.EmailName, InfoType = CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_EMAIL_NAME)
                Case Else
                    Return Cert.GetNameInfo(X509NameType.UpnName, InfoType = CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_UPN)
            End Select
        End Function

        Public ReadOnly Property Thumbprint As String
            Get
                Return Cert.Thumbprint
            End Get
        End Property

        Public ReadOnly Property SerialNumber As String
            Get
                Return Cert.SerialNumber
            End Get
        End Property

        Public ReadOnly Property ValidFromDate As Date
            Get
                Return Cert.NotBefore
            End Get
        End Property

        Public ReadOnly Property ValidToDate As Date
            Get
                Return Cert.NotAfter
            End Get
        End Property

        ''' <summary>
        ''' Gives only the algorithm, as a .NET Oid. CAPICOM's PublicKey also has Length, EncodedKey
        ''' and EncodedParameters.
        ''' </summary>
        Public Function PublicKey() As PublicKey
            Return New PublicKey(Cert.PublicKey.Oid)
        End Function
    End Class

    Public Class PublicKey
        Public ReadOnly Property Algorithm As System.Security.Cryptography.Oid

        Friend Sub New(ByVal Algorithm As System.Security.Cryptography.Oid)
            Me.Algorithm = Algorithm
        End Sub
    End Class
End Namespace
