Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

''' <summary>
''' Runs the program's verify path end to end on the UI thread. Each test resets program state,
''' starts the main form and makes a signed XML file, then passes that file or altered copies of it
''' to verification. It then checks the signature property rows, the status of the newest result row
''' and the status bar text. SignedPlan trusts the test certificate as a root before signing. Edited
''' writes altered copies under new names, so the signed file stays intact for later checks.
''' </summary>
Public Class VerifyTests

    ''' <summary>
    ''' Signs plan.xml with the test certificate, which is trusted as a root, and returns the
    ''' signed file.
    ''' </summary>
    Private Function SignedPlan(main As formMain) As String
        ' The certificate goes into the Root store before signing, and the "Certificate
        ' Status=Valid" assertion depends on that trust.
        AddToStore("valid.pfx", StoreName.Root)
        ChoosePfx(main, "valid.pfx", "secret")
        Dim folder As String = NewFolder()
        SignFiles(WriteXml(folder, "plan.xml"))
        ' The output is expected beside the input with "_Signed" before the extension, so plan.xml
        ' gives plan_Signed.xml.
        Return Path.Combine(folder, "plan_Signed.xml")
    End Function

    Private Function Edited(file As String, change As Action(Of XmlDocument)) As String
        ' PreserveWhitespace keeps the text nodes as loaded, so the caller's change is the only
        ' edit to the signed content.
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.Load(file)
        change(doc)
        ' The "N" format gives 32 hex digits with no dashes, so each copy gets its own name in the
        ' same folder and never replaces the signed file.
        Dim copy As String = Path.Combine(Path.GetDirectoryName(file), Guid.NewGuid.ToString("N") & ".xml")
        doc.Save(copy)
        Return copy
    End Function

    Private Function Status(main As formMain) As String
        ' Reads the last row, the most recently verified file, and takes cell index 8 as its
        ' status, so call it right after the verification it checks.
        Return Cells(main.ListViewResults.Items(main.ListViewResults.Items.Count - 1))(8)
    End Function

    <Fact>
    Public Sub VerifyingOneSignedFileListsItsSignature()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim signed As String = SignedPlan(main)

                    VerifyFiles(signed)

                    Dim shown As List(Of String) = Rows(main.ListViewSignatureProperties)
                    ' Only the first five rows are fixed, because the row after them holds a
                    ' signing time that changes between runs.
                    Assert.Equal({"Issuer=Test Signer", "Subject=Test Signer", "Signing Algorithm=sha256RSA", "Certificate Status=Valid",
                                  "Signature Integrity=The XML signature is valid"}, shown.Take(5).ToArray())
                    ' The date row also carries a time, so only the yyyy-MM-dd prefix of today is
                    ' compared.
                    Assert.StartsWith("Date Signed=" & Now.ToString("yyyy-MM-dd"), shown(5))
                    Assert.Equal({"Signed By=Test Signer", "Professional Rule=Rule 61G15-23.004, F.A.C."}, shown.Skip(6).ToArray())
                    Assert.True(main.ButtonShowCertificateVerify.Enabled)
                    Assert.Equal("Successfully verified signature data.", Status(main))
                    Assert.Equal("Is valid - " & signed, main.ToolStripStatusLabel1.Text)
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub ChangedMissingOrDoubledSignaturesAreReported()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim signed As String = SignedPlan(main)
                    ' Editing the first child's text after signing changes signed content, so the
                    ' digest should no longer match.
                    Dim changed As String = Edited(signed, Sub(doc) doc.DocumentElement.FirstChild.InnerText = "Tunnel")

                    VerifyFiles(changed)
                    Assert.Contains("Signature Integrity=The XML signature is not valid", Rows(main.ListViewSignatureProperties))
                    Assert.Equal("Is NOT valid - " & changed, main.ToolStripStatusLabel1.Text)

                    ' With two files selected, each property row shows "Multiple" instead of
                    ' either file's values.
                    VerifyFiles(signed, signed)
                    Assert.Equal({"Issuer=Multiple", "Subject=Multiple", "Signing Algorithm=Multiple", "Certificate Status=Multiple", "Signature Integrity=Multiple"}, Rows(main.ListViewSignatureProperties))
                    Assert.Equal("All files are valid.", main.ToolStripStatusLabel1.Text)
                    VerifyFiles(signed, changed)
                    Assert.Equal("At least one file could not be verified.", main.ToolStripStatusLabel1.Text)

                    ' A plain XML file with no signature is expected to report missing key data.
                    VerifyFiles(WriteXml(Path.GetDirectoryName(signed), "unsigned.xml"))
                    Assert.Equal("Signature key data missing.", Status(main))
                    ' A deep clone of the document element's last child is appended, and the
                    ' expected status counts the result as two signatures.
                    VerifyFiles(Edited(signed, Sub(doc) doc.DocumentElement.AppendChild(doc.DocumentElement.LastChild.CloneNode(True))))
                    Assert.Equal("Multiple digital signatures found.", Status(main))

                    Dim pipe As String = Path.Combine(Path.GetDirectoryName(signed), "pipe.xml")
                    ' The cancel is made while pipe.xml, the first of the two files, is being
                    ' read, and the status bar should report cancellation instead of a batch
                    ' result.
                    CancelWhileReading(pipe, Sub() VerifyFiles(pipe, signed))
                    Assert.Equal("Verifying process canceled.", main.ToolStripStatusLabel1.Text)
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredCertificateShowsDateRangeInvalid()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ' The expired certificate is set directly as the selection, so signing
                    ' proceeds and only verification reports the date problem.
                    modMain.CertInfoSelect = New classX509Certificate(New X509Certificate2(File.ReadAllBytes(DataFile("expired.pfx")), "secret"))
                    Dim folder As String = NewFolder()
                    SignFiles(WriteXml(folder, "old.xml"))

                    VerifyFiles(Path.Combine(folder, "old_Signed.xml"))

                    Assert.Contains("Certificate Status=Not Valid", Rows(main.ListViewSignatureProperties))
                    Assert.EndsWith(" Certificate date range invalid.", Status(main))
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub SignatureWithoutCertificateAsksForOneFromTheStore()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim signed As String = SignedPlan(main)
                    ' Adding the certificate to the My store lets the selection dialog list it.
                    AddToStore("valid.pfx", StoreName.My)
                    Dim bare As String = Edited(signed, Sub(doc)
                                                            ' Removing KeyInfo strips the embedded certificate
                                                            ' data, so verification must ask for a certificate.
                                                            Dim keyInfo As XmlNode = doc.GetElementsByTagName("KeyInfo")(0)
                                                            keyInfo.ParentNode.RemoveChild(keyInfo)
                                                        End Sub)

                    Dim seen As List(Of String) = Answering(
                        Function(window)
                            Dim dialog = DirectCast(window, formCertificate)
                            ' The store is switched away and back, so the list ends on My, where
                            ' Test Signer was added.
                            dialog.ComboBoxStoreName.SelectedItem = StoreName.Root
                            dialog.ComboBoxStoreName.SelectedItem = StoreName.My
                            dialog.ComboBoxCertificates.SelectedIndex = dialog.ComboBoxCertificates.Items.Cast(Of classX509Certificate).ToList().FindIndex(Function(c) c.DisplayName = "Test Signer")
                            dialog.ButtonOK.PerformClick()
                            Return DialogResult.None
                        End Function, Sub() VerifyFiles(bare))
                    ' The first window text seen must name the file that needs a certificate.
                    Assert.StartsWith("Select Certificate for " & Path.GetFileName(bare), seen(0))
                    Assert.Equal("Successfully verified signature data.", Status(main))

                    ' Cancelling the same dialog ends the bare file's verification with a
                    ' cancellation status.
                    Answering(Function(window) DialogResult.Cancel, Sub() VerifyFiles(bare))
                    Assert.Equal("Certificate selection canceled.", Status(main))
                    ExitMain(main)
                End Sub)
    End Sub
End Class
