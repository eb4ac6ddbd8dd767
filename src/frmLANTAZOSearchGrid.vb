''' <summary>
''' A search dialog: LoadGrid lists the rows that hold the search text, a double-click chooses one.
''' </summary>
Public Class frmLANTAZOSearchGrid
    Protected Overridable Sub LoadGrid()
    End Sub

    Protected Overridable Sub ChooseRow(ByVal pobjRow As DataGridViewRow)
    End Sub

    ''' <summary>
    ''' Shows the rows found, pstrWhat naming them.
    ''' </summary>
    Protected Sub ShowRows(ByVal pdtRows As DataTable, ByVal pstrWhat As String)
        dgRows.DataSource = pdtRows
        lblMessage.Text = pdtRows.Rows.Count & " " & pstrWhat & ". Double-click to choose one."
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadGrid()
    End Sub

    Protected Sub dgRows_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgRows.CellDoubleClick
        If e.RowIndex >= 0 Then ChooseRow(dgRows.Rows(e.RowIndex))
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
