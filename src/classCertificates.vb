Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The certificates of every store and location on this computer, so a saved identifier can be
''' found again.
''' </summary>
Public Class classCertificates
    Private Addresses As New List(Of CertificateAddress)

    ''' <summary>
    ''' Reads every store that exists; one that does not is skipped.
    ''' </summary>
    Public Sub Load()
        Addresses.Clear()
        For Each location As StoreLocation In [Enum].GetValues(GetType(StoreLocation))
            For Each name As StoreName In [Enum].GetValues(GetType(StoreName))
                Dim store As New X509Store(name, location)
                Try
                    store.Open(OpenFlags.ReadOnly Or OpenFlags.OpenExistingOnly)
                    For Each certificate As X509Certificate2 In store.Certificates
                        Addresses.Add(New CertificateAddress(certificate, name, location))
                    Next
                Catch
                    ' The store does not exist.
                Finally
                    store.Close()
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' The entry whose thumbprint, location and store match, else Nothing.
    ''' </summary>
    Public Function Locate(identifier As classX509Certificate.classCertificateIdentifier) As CertificateAddress
        For Each address As CertificateAddress In Addresses
            If address.Certificate.Thumbprint = identifier.Thumbprint AndAlso address.StoreLocation = identifier.StoreLocation AndAlso address.StoreName = identifier.StoreName Then
                Return address
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The certificate that the identifier names, carrying that identifier, else Nothing.
    ''' </summary>
    Public Function GetCurrent(identifier As classX509Certificate.classCertificateIdentifier) As classX509Certificate
        Dim address As CertificateAddress = Locate(identifier)
        If address Is Nothing Then Return Nothing
        Return New classX509Certificate(address.Certificate, identifier)
    End Function
End Class
