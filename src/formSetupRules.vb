''' <summary>
''' Edits the profile rule list in a two-column key/value grid. Load fills the grid from
''' ProfSealInfo.RuleList, OK rebuilds that list from the grid, and the menu items refill the grid
''' from the saved list or the default table. Only OK writes back to RuleList, and rows whose key is
''' blank are skipped in every direction.
''' </summary>
Public Class formSetupRules
    Private Sub formSetupRules_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadRules()
    End Sub

    Private Sub LoadRules()
        Try
            For Each listItem As DictionaryEntry In ProfSealInfo.RuleList
                If Trim(listItem.Key) <> "" Then
                    Me.DataGridViewRules.Rows.Add(listItem.Key, listItem.Value)
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        'Modify the profile rule list to reflect what we show ...
        ProfSealInfo.RuleList.Clear()
        Try
            For Each rw As DataGridViewRow In Me.DataGridViewRules.Rows
                If Trim(rw.Cells(0).Value) <> "" Then
                    ProfSealInfo.RuleList.Add(New DictionaryEntry(rw.Cells(0).Value, rw.Cells(1).Value))
                End If
            Next
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub RestoreSavedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreSavedToolStripMenuItem.Click
        ' LoadRules only appends rows, so the grid is cleared first to avoid duplicates.
        Me.DataGridViewRules.Rows.Clear()
        LoadRules()
    End Sub

    Private Sub RestoreDefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreDefaultToolStripMenuItem.Click
        Try
            Me.DataGridViewRules.Rows.Clear()
            ' With two columns per row, Length / 2 is the row count: six elements give i from 0 to
            ' 2.
            For i As Integer = 0 To CInt(ProfSealInfo.DefaultRuleList.Length / 2 - 1)
                Dim row() As String = {ProfSealInfo.DefaultRuleList(i, 0), ProfSealInfo.DefaultRuleList(i, 1)}
                If Trim(row(0)) <> "" Then Me.DataGridViewRules.Rows.Add(row)
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
