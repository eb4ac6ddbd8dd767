Public Class MainWindowTests
    Private mstrRoot As String = TestHost.Prepare()

    <Fact>
    Public Sub MainWindowShowsTheFilesAndTheOrders()
        Dim objOrder As New clsLANTAZOOrder With {.mstrCustNumber = "000124", .mstrOrderNumber = "7", .mstrOrderType = "Order", .mstrExportStatus = "X", .mstrOrderItemCnt = "0", .mstrOrderPieceCnt = "0"}
        objOrder.SaveOrder(New clsLANTAZOSelItems)
        Dim strCounts As String = "", strCustomer As String = ""
        FormDriver.Answer("OK")
        OnShown(Of frmDEPmain)(Sub(f)
                                   strCounts = f.lblItemCnt.Text & f.lblCustCnt.Text & f.lblScanCnt.Text & f.lblPriceCnt.Text
                                   strCustomer = f.dgOrders.Rows(0).Cells(2).Value
                                   f.Close()
                               End Sub)
        Dim frmMain As New frmDEPmain
        frmMain.ShowDialog()
        Check()
        Assert.Equal("4323", strCounts)
        Assert.Equal("MAIN ST GROCERY", strCustomer)
        ' This version is past its expiry date: the notice is shown, and Send stays off.
        Assert.StartsWith("Upgrade required", strMessages(0))
    End Sub
End Class
