''' <summary>
''' The device's folders and the local host files. At first start (not from the main window) it
''' also sets the new device up.
''' </summary>
Public Class frmLANTAZOInitialSettings
    Inherits frmLANTAZOSettingRows
    Public mblnComingFromMain As Boolean = False

    Public Sub New()
        MyBase.New("Initial Settings", {"strLocalExportPath|Orders to send", "strLocalSavePath|Orders sent", "strLocalImportPath|Host files",
                   "strDACOfficePath|Office files", "strItemPathFile|Item file", "strCustomerPathFile|Customer file", "strUPCPathFile|UPC file",
                   "strPricePathFile|Price file", "strPDFOrder|Order receipt (PDF)"})
    End Sub

    Protected Overrides Function SaveRows() As Boolean
        If MyBase.SaveRows() = False Then Return False
        If mblnComingFromMain Then Return True
        Return objSettings.InitializeINI(False)
    End Function
End Class
