' Edits the shared ProfSealInfo object. On load, its signatory, qualifying statement, rule list
' and exclude flag are copied into the controls, and in this form only the OK button writes the
' edited values back before closing. The rules combo box holds DictionaryEntry items plus one
' appended "Other" entry, and selecting one shows its value in the rule text box. Accepting the
' setup-rules dialog rebuilds the list.
Imports System.Windows.Forms

Public Class formProfessionalSealInfo

    Private Sub formProfessionalSealInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxSignatorCommonName.Text = ProfSealInfo.Signatory
        TextBoxQualifyingStatement.Text = ProfSealInfo.QualifyingStatement
        LoadComboBoxProfessionalsRules()
        ' If Exclude is True, this change raises CheckedChanged, which disables the group boxes.
        ' If it is False, no event fires.
        CheckBoxExcludeProfessionalSealInformation.Checked = ProfSealInfo.Exclude
    End Sub

    Private Sub ComboBoxProfessionalsRules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxProfessionalsRules.SelectedIndexChanged
        Dim comboBoxItem As DictionaryEntry = DirectCast(ComboBoxProfessionalsRules.SelectedItem, DictionaryEntry)
        TextBoxProfessionalRuleText.Text = comboBoxItem.Value
        ' The key is read late-bound. Only the "Other" entry lets the user type their own rule
        ' text.
        If ComboBoxProfessionalsRules.SelectedItem.key = "Other" Then
            TextBoxProfessionalRuleText.ReadOnly = False
        Else
            TextBoxProfessionalRuleText.ReadOnly = True
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        With ProfSealInfo
            .LegalReference = TextBoxProfessionalRuleText.Text
            .Signatory = TextBoxSignatorCommonName.Text
            .QualifyingStatement = TextBoxQualifyingStatement.Text
            ' The saved key lets the next load reselect the same entry.
            .LegalReferenceKey = DirectCast(ComboBoxProfessionalsRules.SelectedItem, DictionaryEntry).Key
            .Exclude = CheckBoxExcludeProfessionalSealInformation.Checked
        End With
        Me.Close()
    End Sub

    Private Sub ButtonSetupRules_Click(sender As Object, e As EventArgs) Handles ButtonSetupRules.Click
        Using formSetupRules As New formSetupRules()
            ' Exit Sub still disposes the dialog, but it skips the reload, so a cancelled setup
            ' leaves the list unchanged.
            If formSetupRules.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        LoadComboBoxProfessionalsRules()
    End Sub

    Private Sub LoadComboBoxProfessionalsRules()
        With ComboBoxProfessionalsRules
            .Items.Clear()

            For Each s As DictionaryEntry In ProfSealInfo.RuleList
                ' Entries whose key is empty or only spaces are left out of the list.
                If Trim$(s.Key) = "" Then

                Else
                    .Items.Add(s)
                End If
            Next

            Dim comboBoxItem As DictionaryEntry
            'add the current ProfSealInfo.LegalReference to Other rule (edited)
            If ProfSealInfo.LegalReferenceKey = "Other" Then
                ' "Other" is always appended last. It carries the saved text when "Other" was the
                ' saved choice, and the placeholder otherwise.
                comboBoxItem = New DictionaryEntry With {.Key = "Other", .Value = ProfSealInfo.LegalReference}
                .Items.Add(comboBoxItem)
            Else
                comboBoxItem = New DictionaryEntry With {.Key = "Other", .Value = "Specify Rule"}
                .Items.Add(comboBoxItem)
            End If

            Try
                ' The list always holds at least the "Other" entry, so index 0 exists. It stays
                ' selected when no key matches the saved one.
                .SelectedIndex = 0
                .DisplayMember = "key"
                .ValueMember = "value"
                For Each item In .Items
                    If item.key = ProfSealInfo.LegalReferenceKey Then
                        .SelectedItem = item
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

        End With

    End Sub

    Private Sub CheckBoxExcludeProfessionalSealInformation_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxExcludeProfessionalSealInformation.CheckedChanged
        If CheckBoxExcludeProfessionalSealInformation.Checked Then
            ' Disabled sections keep their values, and OK still saves them.
            GroupBox1.Enabled = False
            GroupBoxQualifyingStatement.Enabled = False
            GroupBoxSignatorCommonName.Enabled = False
        Else
            GroupBox1.Enabled = True
            GroupBoxQualifyingStatement.Enabled = True
            GroupBoxSignatorCommonName.Enabled = True
        End If
    End Sub

    Private Sub RestoreDefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreDefaultToolStripMenuItem.Click
        ' This restores the application default, while the other menu item restores the value last
        ' saved through OK.
        TextBoxQualifyingStatement.Text = My.Settings.QualifyingStatement
    End Sub

    Private Sub RestoreSavedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreSavedToolStripMenuItem.Click
        TextBoxQualifyingStatement.Text = ProfSealInfo.QualifyingStatement
    End Sub
End Class
