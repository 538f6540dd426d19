''' <summary>
''' Images of the signature properties list, in the order of the designer's image list.
''' </summary>
Public Enum ListViewImageIndex
    IssuerIcon = 0
    CertificateIcon = 1
    SigningAlgorithmIcon = 2
    SignedIcon = 3
    NotSignedIcon = 4
    DateTimeSignedIcon = 5
    SignedByIcon = 6
    ReferenceLegalIcon = 8
End Enum
