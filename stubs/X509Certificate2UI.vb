' Stand-in for the Windows certificate viewer (X509Certificate2UI), which Mono does not implement.
' It shows the certificate's subject, issuer, validity dates, thumbprint and serial number in a
' plain modal window. Compiled only where the build runs outside Windows.
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Shows a certificate's main fields in a modal window.
''' </summary>
Public Class X509Certificate2UI

    Public Shared Sub DisplayCertificate(certificate As X509Certificate2)
        DisplayCertificate(certificate, IntPtr.Zero)
    End Sub

    Public Shared Sub DisplayCertificate(certificate As X509Certificate2, hwndParent As IntPtr)
        Using viewer As New Form, text As New TextBox, close As New Button
            viewer.Text = "Certificate"
            viewer.ClientSize = New Size(520, 200)
            viewer.StartPosition = FormStartPosition.CenterScreen
            close.Text = "Close"
            close.Dock = DockStyle.Bottom
            viewer.CancelButton = close
            viewer.Controls.Add(close)
            text.Dock = DockStyle.Fill
            text.Multiline = True
            text.ReadOnly = True
            text.Text = "Subject: " & certificate.Subject & vbCrLf &
                        "Issuer: " & certificate.Issuer & vbCrLf &
                        "Valid from: " & certificate.NotBefore.ToString & vbCrLf &
                        "Valid to: " & certificate.NotAfter.ToString & vbCrLf &
                        "Thumbprint: " & certificate.Thumbprint & vbCrLf &
                        "Serial number: " & certificate.SerialNumber
            viewer.Controls.Add(text)
            text.Select(0, 0)
            viewer.ShowDialog()
        End Using
    End Sub
End Class
