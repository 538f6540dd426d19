Imports System.Security.Cryptography.X509Certificates

Public Class CertificateTests

    ''' <summary>
    ''' Takes valid.pfx with its right password and expects the Professional window to name the
    ''' signer, the certificate rows to be filled, and signing to be enabled.
    ''' </summary>
    <Fact>
    Public Sub ChoosingPfxCertificateShowsItAndOpensProfessionalInfo()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim seen As List(Of String) = ChoosePfx(main, "valid.pfx", "secret")

                    ' The signer's name is expected in the Professional window because the
                    ' certificate's DisplayName becomes the seal's signatory.
                    Assert.Contains(seen, Function(text) text.StartsWith("Professional") AndAlso text.Contains("Test Signer"))
                    Dim shown As List(Of String) = Rows(main.ListViewCertiticateInfo)
                    Assert.Contains("Issuer=Test Signer", shown)
                    Assert.Contains("Subject=Test Signer", shown)
                    Assert.Contains("Signing Algorithm=sha256RSA", shown)
                    ' The two date rows are matched only by prefix, since their values come from
                    ' the certificate file.
                    Assert.Contains(shown, Function(row) row.StartsWith("Valid Date="))
                    Assert.Contains(shown, Function(row) row.StartsWith("Expire Date="))
                    Assert.True(main.ButtonSignXML.Enabled)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' A refused certificate must leave CertInfoSelect.Certificate empty, whether the password is
    ''' wrong or the dates are out of range.
    ''' </summary>
    <Fact>
    Public Sub WrongPasswordOrExpiredCertificateIsNotTaken()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim seen As List(Of String) = ChoosePfx(main, "valid.pfx", "wrong")
                    ' The wrong password is expected to show exactly one window.
                    Assert.Single(seen)
                    Assert.Null(modMain.CertInfoSelect.Certificate)

                    ' Here the password is right, so only the date check, Now between NotBefore
                    ' and NotAfter, can refuse the certificate.
                    seen = ChoosePfx(main, "expired.pfx", "secret")
                    Assert.Contains(seen, Function(text) text.Contains("This certificate date range is not valid for signing."))
                    Assert.Null(modMain.CertInfoSelect.Certificate)
                    Assert.False(main.ButtonSignXML.Enabled)
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingStoreCertificateListsItAndRefusesOneWithoutKey()
        RunOnUi(Sub()
                    ' The returned certificate is kept for its thumbprint, which is used in the
                    ' viewer check and the saved identifier.
                    Dim signer As X509Certificate2 = AddToStore("valid.pfx", StoreName.My)
                    AddToStore("expired.pfx", StoreName.My)
                    ' Both certificates are in the My store before ResetProgram and StartMain run.
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ' These are set inside the answering function so the assertions after
                    ' Answering can see what the dialog held.
                    Dim listed As String() = Nothing, current As String() = Nothing, details As List(Of String) = Nothing
                    Dim seen As List(Of String) = Answering(
                        Function(window)
                            Dim dialog = TryCast(window, formCertificate)
                            ' Any window other than the certificate dialog, such as the
                            ' certificate viewer, is answered with OK.
                            If dialog Is Nothing Then Return DialogResult.OK
                            ' Re-read after each change because the combo box's items depend on
                            ' the show-current-only check box.
                            Dim names = Function() dialog.ComboBoxCertificates.Items.Cast(Of classX509Certificate).Select(Function(c) c.DisplayName).ToArray()
                            current = names()
                            ' Before unchecking, the expired certificate is not listed; after, it
                            ' is, as the assertions below check.
                            dialog.CheckBoxShowShowCurrentOnly.Checked = False
                            listed = names()
                            dialog.ComboBoxCertificates.SelectedIndex = Array.IndexOf(listed, "Test Signer")
                            details = Rows(dialog.ListViewCertiticateInfo)
                            dialog.buttonShowCertificate.PerformClick()
                            ' OK on this certificate is expected to be refused with the
                            ' no-private-key message, after which the dialog is cancelled.
                            dialog.ButtonOK.PerformClick()
                            Return DialogResult.Cancel
                        End Function, Sub() main.ButtonChooseCertificate.PerformClick())

                    Assert.Contains("Test Signer", current)
                    Assert.DoesNotContain("Expired Signer", current)
                    Assert.Contains("Expired Signer", listed)
                    Assert.Contains("Subject=Test Signer", details)
                    Assert.Contains(seen, Function(text) text.StartsWith("Certificate") AndAlso text.Contains("Thumbprint: " & signer.Thumbprint))
                    Assert.Contains(seen, Function(text) text.Contains("There is no private key."))

                    ' A saved identifier opens the dialog on its certificate and is found again at the next start.
                    modMain.CertificateSettings.Identifier = New classX509Certificate.classCertificateIdentifier(signer.Thumbprint, StoreLocation.CurrentUser, StoreName.My).ToString
                    ExitMain(main)
                    main = StartMain()
                    Assert.Contains("Subject=Test Signer", Rows(main.ListViewCertiticateInfo))
                    Dim selected As String = Nothing
                    Answering(Function(window)
                                  ' The dialog is cancelled at once, so only the entry it opens on
                                  ' is checked.
                                  selected = DirectCast(window, formCertificate).ComboBoxCertificates.Text
                                  Return DialogResult.Cancel
                              End Function, Sub() main.ButtonChooseCertificate.PerformClick())
                    Assert.Equal("Test Signer", selected)
                    ExitMain(main)
                End Sub)
    End Sub
End Class
