''' <summary>
''' Lookup dialog: OK or a double-clicked cell closes it with OK, but only while a row is current.
''' </summary>
Public Class frmHelp

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click, DataGridView1.CellDoubleClick
        If DataGridView1.CurrentRow IsNot Nothing Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
