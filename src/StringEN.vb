''' <summary>
''' Labels and status words shown in the list views, in English.
''' </summary>
Public NotInheritable Class StringEN
    ''' <summary>
    ''' Each is a Const, so its text is compiled into every place that uses it; changing one changes
    ''' the labels the list views show.
    ''' </summary>
    Public Const listViewSignedFilePropertiesIssuer As String = "Issuer"
    Public Const listViewSignedFilePropertiesSubjectName As String = "Subject"
    Public Const listViewSignedFilePropertiesSigningAlgorithm As String = "Signing Algorithm"
    Public Const listViewSignedFilePropertiesCertificateStatus As String = "Certificate Status"
    Public Const listviewSignatureIntegrity As String = "Signature Integrity"
    ''' <summary>
    ''' CertificateDatesValid in classX509Certificate returns one of these two words.
    ''' </summary>
    Public Const SignerStatusCertificateStatusValid As String = "Valid"
    Public Const SignerStatusCertificateStatusNotValid As String = "Not Valid"
    Public Const DateTimeSigned As String = "Date Signed"
    Public Const SignedBy As String = "Signed By"
    Public Const Multiple As String = "Multiple"
End Class
