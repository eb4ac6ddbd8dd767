''' <summary>
''' Finds a customer by name or number; a double-click chooses it. Closed without a choice, the
''' customer comes back blank.
''' </summary>
Public Class frmLANTAZOCustSearch
    Inherits frmLANTAZOSearchGrid
    Private mobjCustomers As clsLANTAZOCustomers
    ''' <summary>
    ''' Dialog_Load starts this as a new blank customer, so a dialog closed without a double-click
    ''' hands that blank customer back, and ChooseRow replaces it.
    ''' </summary>
    Private mobjChosen As clsLANTAZOCustomer

    Public Sub Dialog_Load(ByVal pobjCustomers As clsLANTAZOCustomers, ByRef pobjCustomer As clsLANTAZOCustomer)
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            Me.Text = "DAC Express - Customer Search"
            mobjCustomers = pobjCustomers
            mobjChosen = New clsLANTAZOCustomer
            LoadGrid()
            Me.ShowDialog()
        Catch ex As Exception
            lblMessage.Text = "Error : " & ex.Message
        End Try
        ' This runs after the dialog closes and also after an error, so the caller's customer is
        ' replaced every time, by a blank one when nothing was chosen.
        pobjCustomer = mobjChosen
    End Sub

    Protected Overrides Sub LoadGrid()
        Dim dtCustomers As New DataTable
        Dim strSearch As String = txtSearch.Text.Trim.ToUpper
        dtCustomers.Columns.Add("Cust#")
        dtCustomers.Columns.Add("Customer")
        dtCustomers.Columns.Add("City")
        For i As Integer = 1 To mobjCustomers.Count
            With mobjCustomers.Item(i)
                ' An empty search is contained in every string, so it lists all customers, and
                ' only the name is compared upper-cased.
                If .mstrCustNumber.Contains(strSearch) Or .mstrCustomer.ToUpper.Contains(strSearch) Then dtCustomers.Rows.Add(.mstrCustNumber, .mstrCustomer, .mstrCity)
            End With
        Next
        ShowRows(dtCustomers, "customers")
    End Sub

    Protected Overrides Sub ChooseRow(ByVal pobjRow As DataGridViewRow)
        mobjChosen = mobjCustomers.FindCustomer(pobjRow.Cells("Cust#").Value)
        Me.Close()
    End Sub
End Class
