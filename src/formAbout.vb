''' <summary>
''' Shows the program's name, version, copyright, description and logo.
''' </summary>
Public Class formAbout

    ''' <summary>
    ''' Every text comes from the assembly information, so the window follows the project's
    ''' properties and needs no edits here.
    ''' </summary>
    Private Sub formAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
        ' The logo is an embedded resource.
        Me.LogoPictureBox.Image = My.Resources.DOT_Logo_Vertical
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
