' Stand-in for CAPICOM (COM), which Mono does not have: the certificate store, certificate and
' enums that the forms call, working on the real certificate stores through X509Store.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Namespace CAPICOM

    Public Enum CAPICOM_STORE_LOCATION
        CAPICOM_LOCAL_MACHINE_STORE
        CAPICOM_CURRENT_USER_STORE
    End Enum

    Public Enum CAPICOM_STORE_OPEN_MODE
        CAPICOM_STORE_OPEN_READ_ONLY
        CAPICOM_STORE_OPEN_READ_WRITE
    End Enum

    Public Enum CAPICOM_CERT_INFO_TYPE
        CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME
        CAPICOM_CERT_INFO_ISSUER_DNS_NAME
    End Enum

    Public Class Store
        Private ReadOnly Items As New List(Of Certificate)

        Public Sub Open(ByVal StoreLocation As CAPICOM_STORE_LOCATION, ByVal StoreName As String, ByVal OpenMode As CAPICOM_STORE_OPEN_MODE)
            Dim Location As StoreLocation = If(StoreLocation = CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, X509Certificates.StoreLocation.CurrentUser, X509Certificates.StoreLocation.LocalMachine)
            Dim X509 As New X509Store(StoreName, Location)
            X509.Open(If(OpenMode = CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY, OpenFlags.ReadOnly, OpenFlags.ReadWrite))
            Items.Clear()
            For Each Cert As X509Certificate2 In X509.Certificates
                Items.Add(New Certificate(Cert))
            Next
            X509.Close()
        End Sub

        ''' <summary>
        ''' The list is zero-based, unlike CAPICOM's Certificates collection, whose items are
        ''' numbered from 1.
        ''' </summary>
        Public ReadOnly Property Certificates() As List(Of Certificate)
            Get
                Return Items
            End Get
        End Property

        ''' <summary>
        ''' Close does nothing in this stub, because Open has already copied the certificates into a
        ''' list and closed the X509Store; in CAPICOM the store stays open until Close is called.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Certificate
        Private ReadOnly Cert As X509Certificate2

        Public Sub New()
        End Sub

        Public Sub New(ByVal Cert As X509Certificate2)
            Me.Cert = Cert
        End Sub

        Public Function GetInfo(ByVal InfoType As CAPICOM_CERT_INFO_TYPE) As String
            If InfoType = CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME Then
                Return Cert.GetNameInfo(X509NameType.DnsName, True)
            End If
            Return Cert.GetNameInfo(X509NameType.SimpleName, False)
        End Function

        Public ReadOnly Property SerialNumber() As String
            Get
                Return Cert.SerialNumber
            End Get
        End Property

        Public ReadOnly Property Thumbprint() As String
            Get
                Return Cert.Thumbprint
            End Get
        End Property

        Public ReadOnly Property ValidFromDate() As Date
            Get
                Return Cert.NotBefore
            End Get
        End Property

        Public ReadOnly Property ValidToDate() As Date
            Get
                Return Cert.NotAfter
            End Get
        End Property

        Public Function PublicKey() As Global.CAPICOM.PublicKey
            Return New Global.CAPICOM.PublicKey(Cert.PublicKey.Oid)
        End Function
    End Class

    Public Class PublicKey
        Public ReadOnly Algorithm As Oid

        Public Sub New(ByVal Algorithm As Oid)
            Me.Algorithm = Algorithm
        End Sub
    End Class

End Namespace
