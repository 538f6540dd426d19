' Pairs a certificate with a store name and store location as three independently settable values,
' with no validation and no lookup in an actual certificate store.
Imports System.Security.Cryptography.X509Certificates

Public Class CertificateAddress
    Private _certificeate As X509Certificate2
    Private _storeName As StoreName
    Private _storeLocation As StoreLocation

    ''' <summary>
    ''' Stores the arguments as given: a null certificate or any enum value is accepted, and nothing
    ''' checks that the certificate is in the named store.
    ''' </summary>
    Public Sub New(ByVal certificate As X509Certificate2, ByVal storename As StoreName, ByVal location As StoreLocation)
        _certificeate = certificate
        _storeLocation = location
        _storeName = storename
    End Sub

    Public Property Certificate() As X509Certificate2
        Get
            Return _certificeate
        End Get
        Set(value As X509Certificate2)
            ' Replacing the certificate leaves StoreName and StoreLocation unchanged, so each must
            ' be set separately to describe a different entry.
            _certificeate = value
        End Set
    End Property

    Public Property StoreName() As StoreName
        Get
            Return _storeName
        End Get
        Set(value As StoreName)
            _storeName = value
        End Set
    End Property

    Public Property StoreLocation() As StoreLocation
        Get
            Return _storeLocation
        End Get
        Set(value As StoreLocation)
            _storeLocation = value
        End Set
    End Property
End Class
