Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Wraps one certificate with what a signing or a verification found about it. The names and
''' dates are read from the current Certificate each time, so setting Certificate later updates
''' them.
''' </summary>
Public Class classX509Certificate

    Public Property Certificate As X509Certificate2
    Public Property Identifier As classCertificateIdentifier
    Public Property StatusMessage As String = ""
    Public Property Filename As String = ""
    Public Property Result As Boolean = False
    Public Property Use4Verification As Boolean = False
    Public Property SignedBy As String = ""
    Public Property SignedDate As String = ""
    Public Property LegalReference As String = ""
    Public Property QualifyingStatement As String = ""

    ''' <summary>
    ''' No certificate, only a status such as "Not Available".
    ''' </summary>
    Public Sub New(statusMessage As String)
        Me.StatusMessage = statusMessage
    End Sub

    Public Sub New(certificate As X509Certificate2)
        Me.Certificate = certificate
    End Sub

    ''' <summary>
    ''' A certificate read from a store, with the identifier that finds it there again.
    ''' </summary>
    Public Sub New(certificate As X509Certificate2, identifier As classCertificateIdentifier)
        Me.Certificate = certificate
        Me.Identifier = identifier
    End Sub

    ''' <summary>
    ''' A full copy, so a Results row keeps its values when the original is set again.
    ''' </summary>
    Public Sub New(other As classX509Certificate)
        Certificate = other.Certificate
        Identifier = other.Identifier
        StatusMessage = other.StatusMessage
        Filename = other.Filename
        Result = other.Result
        Use4Verification = other.Use4Verification
        SignedBy = other.SignedBy
        SignedDate = other.SignedDate
        LegalReference = other.LegalReference
        QualifyingStatement = other.QualifyingStatement
    End Sub

    Public ReadOnly Property CertificateIssuer As String
        Get
            If Certificate Is Nothing Then Return ""
            Return Certificate.GetNameInfo(X509NameType.SimpleName, True)
        End Get
    End Property

    Public ReadOnly Property SubjectName As String
        Get
            If Certificate Is Nothing Then Return ""
            Return Certificate.GetNameInfo(X509NameType.SimpleName, False)
        End Get
    End Property

    Public ReadOnly Property SigningAlgorithm As String
        Get
            If Certificate Is Nothing Then Return ""
            Return Certificate.SignatureAlgorithm.FriendlyName
        End Get
    End Property

    ''' <summary>
    ''' The name shown in the certificate list, which also becomes the seal's signatory.
    ''' </summary>
    Public ReadOnly Property DisplayName As String
        Get
            Return SubjectName
        End Get
    End Property

    Public ReadOnly Property Value As X509Certificate2
        Get
            Return Certificate
        End Get
    End Property

    ''' <summary>
    ''' Valid while now lies between NotBefore and NotAfter. Without a certificate there are no
    ''' dates to judge, and the result is "".
    ''' </summary>
    Public ReadOnly Property CertificateDatesValid As String
        Get
            If Certificate Is Nothing Then Return ""
            If Now >= Certificate.NotBefore AndAlso Now <= Certificate.NotAfter Then
                Return StringEN.SignerStatusCertificateStatusValid
            End If
            Return StringEN.SignerStatusCertificateStatusNotValid
        End Get
    End Property

    ''' <summary>
    ''' Where a store certificate lives. ToString gives the text kept in the settings between runs.
    ''' </summary>
    Public Class classCertificateIdentifier
        Private Const Separator As Char = "|"c

        Public Property Thumbprint As String = ""
        Public Property StoreLocation As StoreLocation
        Public Property StoreName As StoreName

        Public Sub New(thumbprint As String, location As StoreLocation, name As StoreName)
            Me.Thumbprint = thumbprint
            StoreLocation = location
            StoreName = name
        End Sub

        ''' <summary>
        ''' Reads the text that ToString wrote. An empty or unreadable text leaves Thumbprint empty.
        ''' </summary>
        Public Sub New(text As String)
            Dim parts() As String = Split(text, Separator)
            If parts.Length <> 3 Then Exit Sub
            If Not [Enum].TryParse(parts(1), StoreLocation) OrElse Not [Enum].TryParse(parts(2), StoreName) Then Exit Sub
            Thumbprint = parts(0)
        End Sub

        Public Overrides Function ToString() As String
            Return Thumbprint & Separator & StoreLocation.ToString & Separator & StoreName.ToString
        End Function
    End Class
End Class
