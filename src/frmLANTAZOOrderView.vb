''' <summary>
''' Shows a sent order, its header and lines, read-only.
''' </summary>
Public Class frmLANTAZOOrderView
    ''' <summary>
    ''' LoadSavedOrder reports failure by returning False, so its mstrError is rethrown and shown in
    ''' the catch's MsgBox, and the form is never displayed.
    ''' </summary>
    Public Sub Dialog_Load(ByVal pstrFilename As String)
        Try
            Dim objOrder As New clsLANTAZOOrder
            If objOrder.LoadSavedOrder(pstrFilename) = False Then Throw New Exception(objOrder.mstrError)
            Dim objSelItems As New clsLANTAZOSelItems
            objSelItems.strCustNum = objOrder.mstrCustNumber
            ' The customer number is set on objSelItems before the lines are loaded, and its
            ' dtItems table then feeds the grid.
            objSelItems.LoadItemLines(objOrder.objLines)
            lblHeader.Text = "Customer " & objOrder.mstrCustNumber & "   Order " & objOrder.mstrOrderNumber & "   Type " & objOrder.mstrOrderType _
                             & "   Route " & objOrder.mstrRoute & "   PO " & objOrder.mstrPONumber & vbCrLf & objOrder.mstrMessage
            dgLines.DataSource = objSelItems.dtItems
            Me.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, gstrAppName & " - Error")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
