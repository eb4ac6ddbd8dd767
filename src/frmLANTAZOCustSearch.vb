''' <summary>
''' Finds a customer by name or number; a double-click chooses it. Closed without a choice, the
''' customer comes back blank.
''' </summary>
Public Class frmLANTAZOCustSearch
    Private mobjCustomers As clsLANTAZOCustomers
    Private mobjChosen As clsLANTAZOCustomer

    Public Sub Dialog_Load(ByVal pobjCustomers As clsLANTAZOCustomers, ByRef pobjCustomer As clsLANTAZOCustomer)
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            mobjCustomers = pobjCustomers
            mobjChosen = New clsLANTAZOCustomer
            LoadGrid()
            Me.ShowDialog()
        Catch ex As Exception
            lblMessage.Text = "Error : " & ex.Message
        End Try
        pobjCustomer = mobjChosen
    End Sub

    Private Sub LoadGrid()
        Dim dtCustomers As New DataTable
        Dim strSearch As String = txtSearch.Text.Trim.ToUpper
        dtCustomers.Columns.Add("Cust#")
        dtCustomers.Columns.Add("Customer")
        dtCustomers.Columns.Add("City")
        For i As Integer = 1 To mobjCustomers.Count
            With mobjCustomers.Item(i)
                If .mstrCustNumber.Contains(strSearch) Or .mstrCustomer.ToUpper.Contains(strSearch) Then dtCustomers.Rows.Add(.mstrCustNumber, .mstrCustomer, .mstrCity)
            End With
        Next
        dgCustomers.DataSource = dtCustomers
        lblMessage.Text = dtCustomers.Rows.Count & " customers. Double-click to choose one."
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadGrid()
    End Sub

    Private Sub dgCustomers_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgCustomers.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        mobjChosen = mobjCustomers.FindCustomer(dgCustomers.Rows(e.RowIndex).Cells("Cust#").Value)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
