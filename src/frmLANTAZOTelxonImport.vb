''' <summary>
''' Brings the orders a Telxon cradle left in its folder into the orders to send.
''' </summary>
Public Class frmLANTAZOTelxonImport
    Private Sub frmLANTAZOTelxonImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lstOrders.Items.Clear()
            ' A missing folder is not an error, because the list stays empty and the count reads
            ' 0.
            If IO.Directory.Exists(objSettings.strTelxonPath) Then
                ' Only the file names are kept, and each is joined with strTelxonPath again at
                ' import.
                For Each strFile As String In IO.Directory.GetFiles(objSettings.strTelxonPath, "*.ORD")
                    lstOrders.Items.Add(IO.Path.GetFileName(strFile))
                Next
            End If
            lblMessage.Text = lstOrders.Items.Count & " orders in " & objSettings.strTelxonPath
        Catch ex As Exception
            lblMessage.Text = "Error : " & ex.Message
        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            ' CreateDirectory does nothing when the folder already exists, so the moves always
            ' have a target.
            IO.Directory.CreateDirectory(objSettings.strLocalExportPath)
            For Each strFile As String In lstOrders.Items
                ' File.Move throws when the export folder already holds that name, which stops the
                ' loop. Files already moved stay moved, and the form stays open with the error.
                IO.File.Move(IO.Path.Combine(objSettings.strTelxonPath, strFile), IO.Path.Combine(objSettings.strLocalExportPath, strFile))
            Next
            Me.Close()
        Catch ex As Exception
            lblMessage.Text = "Error : " & ex.Message
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
