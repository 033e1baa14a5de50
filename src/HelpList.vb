''' <summary>
''' Modal pick list: Enter on a current row or a double-click on a data row sets DialogResult OK,
''' which closes the dialog so the caller can read the current row.
''' </summary>
Public Class HelpList

    ' Enter picks the current row, Escape closes the list without a pick.
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                If DataGridView1.CurrentRow IsNot Nothing Then Me.DialogResult = DialogResult.OK
                Return True
            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub HelpList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This is getdataseq's numbering column; callers set DataSource before ShowDialog, so the
        ' column exists by Load.
        DataGridView1.Columns("rowid").Visible = False
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Header cells give -1.
        If e.RowIndex >= 0 Then Me.DialogResult = DialogResult.OK
    End Sub
End Class
