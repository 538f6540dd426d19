''' <summary>
''' Images of the signature properties list: the same image list as StatusImages, under the names
''' that the verification code uses.
''' </summary>
Public Enum ListViewImageIndex
    IssuerIcon = StatusImages.Issuer
    CertificateIcon = StatusImages.Subject
    SigningAlgorithmIcon = StatusImages.Algorithm
    SignedIcon = StatusImages.Valid
    NotSignedIcon = StatusImages.Invalid
    DateTimeSignedIcon = StatusImages.Timestamp
    SignedByIcon = StatusImages.SignedBy
    ReferenceLegalIcon = StatusImages.Legal
End Enum
