''' <summary>
''' A modal list with a search box: the rows where any column contains the search text stay.
''' Enter or a double-click on a row chooses it and closes with OK; Esc closes without a choice.
''' </summary>
Public Class HelpForm
    Friend ReturnField As String
    Friend Selected As String = ""

    Friend Sub ShowRows(ByVal rows As DataTable, ByVal filtertext As String)
        DataGridView1.DataSource = rows.DefaultView
        ' An empty search keeps every row; a filter text filters through TextChanged.
        txtSearch.Text = filtertext
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.TextChanged
        Dim rows As DataView = DataGridView1.DataSource
        Dim filter As String = ""
        For Each column As DataColumn In rows.Table.Columns
            filter &= IIf(filter = "", "", " or ") & "Convert([" & column.ColumnName & "], 'System.String') like '%" & Replace(txtSearch.Text, "'", "''") & "%'"
        Next
        rows.RowFilter = filter
    End Sub

    Private Sub Pick()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Selected = DataGridView1.CurrentRow.Cells(ReturnField).Value.ToString
        DialogResult = DialogResult.OK
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then Pick()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                Pick()
                Return True
            Case Keys.Escape
                Close()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
