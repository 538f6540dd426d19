Imports System.Security.Cryptography.X509Certificates

Public Class CertificateTests

    <Fact>
    Public Sub ChoosingPfxCertificateShowsItAndOpensProfessionalInfo()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim seen As List(Of String) = ChoosePfx(main, "valid.pfx", "secret")

                    Assert.Contains(seen, Function(text) text.StartsWith("Professional") AndAlso text.Contains("Test Signer"))
                    Dim shown As List(Of String) = Rows(main.ListViewCertiticateInfo)
                    Assert.Contains("Issuer=Test Signer", shown)
                    Assert.Contains("Subject=Test Signer", shown)
                    Assert.Contains("Signing Algorithm=sha256RSA", shown)
                    Assert.Contains(shown, Function(row) row.StartsWith("Valid Date="))
                    Assert.Contains(shown, Function(row) row.StartsWith("Expire Date="))
                    Assert.True(main.ButtonSignXML.Enabled)
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordOrExpiredCertificateIsNotTaken()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim seen As List(Of String) = ChoosePfx(main, "valid.pfx", "wrong")
                    Assert.Single(seen)
                    Assert.Null(modMain.CertInfoSelect.Certificate)

                    seen = ChoosePfx(main, "expired.pfx", "secret")
                    Assert.Contains(seen, Function(text) text.Contains("This certificate date range is not valid for signing."))
                    Assert.Null(modMain.CertInfoSelect.Certificate)
                    Assert.False(main.ButtonSignXML.Enabled)
                    ExitMain(main)
                End Sub)
    End Sub
End Class
