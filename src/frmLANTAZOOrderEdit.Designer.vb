Partial Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLANTAZOOrderEdit))
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCustNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnCustSearch = New System.Windows.Forms.Button
        Me.cboCustomer = New System.Windows.Forms.ComboBox
        Me.lblCitySt = New System.Windows.Forms.Label
        Me.lblAddr1 = New System.Windows.Forms.Label
        Me.lblProblemItems = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkExportOrder = New System.Windows.Forms.CheckBox
        Me.lblPieceCnt = New System.Windows.Forms.Label
        Me.lblItemCnt = New System.Windows.Forms.Label
        Me.grpItemLines = New System.Windows.Forms.GroupBox
        Me.lblOrdTot = New System.Windows.Forms.Label
        Me.grpLines = New System.Windows.Forms.GroupBox
        Me.btnSort = New System.Windows.Forms.Button
        Me.lblBattery = New System.Windows.Forms.Label
        Me.picAutoSave = New System.Windows.Forms.PictureBox
        Me.chkShowAllCol = New System.Windows.Forms.CheckBox
        Me.chkAudio = New System.Windows.Forms.CheckBox
        Me.dgLines = New System.Windows.Forms.DataGridView
        Me.btnScannerClear = New System.Windows.Forms.Button
        Me.wmPlayer = New AxWMPLib.AxWindowsMediaPlayer
        Me.btnScannerDump = New System.Windows.Forms.Button
        Me.grpItemEntry = New System.Windows.Forms.GroupBox
        Me.btn10Key = New System.Windows.Forms.Button
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.chkQtyEntry = New System.Windows.Forms.CheckBox
        Me.cboItemUnit = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnItemSearch = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtItemNo = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.mnuLineGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grpOrdHdr = New System.Windows.Forms.GroupBox
        Me.dtpShipDate = New System.Windows.Forms.DateTimePicker
        Me.lblDefReasonHdr = New System.Windows.Forms.Label
        Me.cboDefReason = New System.Windows.Forms.ComboBox
        Me.lblWarehouse = New System.Windows.Forms.Label
        Me.cboWarehouse = New System.Windows.Forms.ComboBox
        Me.lblUnit = New System.Windows.Forms.Label
        Me.cboUnit = New System.Windows.Forms.ComboBox
        Me.txtPO = New System.Windows.Forms.TextBox
        Me.lblPOHeader = New System.Windows.Forms.Label
        Me.cboOrderType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRoute = New System.Windows.Forms.TextBox
        Me.lblRouteHeader = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRemoteOrderNo = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpDC = New System.Windows.Forms.GroupBox
        Me.lblDCUser = New System.Windows.Forms.Label
        Me.lblDCSite = New System.Windows.Forms.Label
        Me.btnDC = New System.Windows.Forms.Button
        Me.grpCompany = New System.Windows.Forms.GroupBox
        Me.lblCompanySite = New System.Windows.Forms.Label
        Me.btnPortal = New System.Windows.Forms.Button
        Me.btnPrintLabels = New System.Windows.Forms.Button
        Me.btnSaveAsOS = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnDOHistory = New System.Windows.Forms.Button
        Me.btnHotList = New System.Windows.Forms.Button
        Me.btnDORefresh = New System.Windows.Forms.Button
        Me.dgDO = New System.Windows.Forms.DataGridView
        Me.btnHistory = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.grpItemLines.SuspendLayout()
        Me.grpLines.SuspendLayout()
        CType(Me.picAutoSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpItemEntry.SuspendLayout()
        Me.mnuLineGrid.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpOrdHdr.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpDC.SuspendLayout()
        Me.grpCompany.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgDO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCustomer
        '
        Me.lblCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCustomer.Location = New System.Drawing.Point(23, 25)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(23, 17)
        Me.lblCustomer.TabIndex = 15
        Me.lblCustomer.Text = "..."
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(372, 531)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(84, 44)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(552, 531)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(84, 44)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(20, 531)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(84, 44)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "Help"
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(9, 556)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(332, 44)
        Me.lblMessage.TabIndex = 9
        Me.lblMessage.Text = "Messages go here."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(462, 531)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 44)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCustNo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnCustSearch)
        Me.GroupBox1.Controls.Add(Me.cboCustomer)
        Me.GroupBox1.Controls.Add(Me.lblCitySt)
        Me.GroupBox1.Controls.Add(Me.lblAddr1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 154)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer Details"
        '
        'txtCustNo
        '
        Me.txtCustNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustNo.Location = New System.Drawing.Point(20, 71)
        Me.txtCustNo.Name = "txtCustNo"
        Me.txtCustNo.Size = New System.Drawing.Size(89, 26)
        Me.txtCustNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Customer"
        '
        'btnCustSearch
        '
        Me.btnCustSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustSearch.Location = New System.Drawing.Point(232, 17)
        Me.btnCustSearch.Name = "btnCustSearch"
        Me.btnCustSearch.Size = New System.Drawing.Size(84, 44)
        Me.btnCustSearch.TabIndex = 3
        Me.btnCustSearch.Text = "S&earch"
        Me.btnCustSearch.UseVisualStyleBackColor = True
        '
        'cboCustomer
        '
        Me.cboCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomer.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCustomer.FormattingEnabled = True
        Me.cboCustomer.Items.AddRange(New Object() {"12-HARBOR SUPPLY                     ", "22-QLM TEST                                                         ", "59-TEST FOR NEW ENTRY                 ", "67-MAPLE DINER ", "7-TEST CUST", "8-HARBOR TEST", "91-OAK HILL MARKET                                           "})
        Me.cboCustomer.Location = New System.Drawing.Point(21, 109)
        Me.cboCustomer.Name = "cboCustomer"
        Me.cboCustomer.Size = New System.Drawing.Size(295, 26)
        Me.cboCustomer.Sorted = True
        Me.cboCustomer.TabIndex = 2
        '
        'lblCitySt
        '
        Me.lblCitySt.AutoSize = True
        Me.lblCitySt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCitySt.Location = New System.Drawing.Point(114, 84)
        Me.lblCitySt.Name = "lblCitySt"
        Me.lblCitySt.Size = New System.Drawing.Size(76, 17)
        Me.lblCitySt.TabIndex = 5
        Me.lblCitySt.Text = "City, State:"
        '
        'lblAddr1
        '
        Me.lblAddr1.AutoSize = True
        Me.lblAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddr1.Location = New System.Drawing.Point(114, 67)
        Me.lblAddr1.Name = "lblAddr1"
        Me.lblAddr1.Size = New System.Drawing.Size(64, 17)
        Me.lblAddr1.TabIndex = 4
        Me.lblAddr1.Text = "Address:"
        '
        'lblProblemItems
        '
        Me.lblProblemItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProblemItems.AutoSize = True
        Me.lblProblemItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProblemItems.Location = New System.Drawing.Point(352, 326)
        Me.lblProblemItems.Name = "lblProblemItems"
        Me.lblProblemItems.Size = New System.Drawing.Size(161, 20)
        Me.lblProblemItems.TabIndex = 5
        Me.lblProblemItems.Text = "Lines without Pricing: "
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Item Count: "
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(165, 326)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Piece Count:"
        '
        'chkExportOrder
        '
        Me.chkExportOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkExportOrder.AutoSize = True
        Me.chkExportOrder.Checked = True
        Me.chkExportOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExportOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExportOrder.Location = New System.Drawing.Point(122, 542)
        Me.chkExportOrder.Name = "chkExportOrder"
        Me.chkExportOrder.Size = New System.Drawing.Size(220, 24)
        Me.chkExportOrder.TabIndex = 0
        Me.chkExportOrder.Text = "Order is ready for Exporting"
        Me.chkExportOrder.UseVisualStyleBackColor = True
        '
        'lblPieceCnt
        '
        Me.lblPieceCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPieceCnt.AutoSize = True
        Me.lblPieceCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPieceCnt.ForeColor = System.Drawing.Color.Black
        Me.lblPieceCnt.Location = New System.Drawing.Point(293, 326)
        Me.lblPieceCnt.Name = "lblPieceCnt"
        Me.lblPieceCnt.Size = New System.Drawing.Size(19, 20)
        Me.lblPieceCnt.TabIndex = 3
        Me.lblPieceCnt.Text = "0"
        '
        'lblItemCnt
        '
        Me.lblItemCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblItemCnt.AutoSize = True
        Me.lblItemCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemCnt.ForeColor = System.Drawing.Color.Black
        Me.lblItemCnt.Location = New System.Drawing.Point(124, 326)
        Me.lblItemCnt.Name = "lblItemCnt"
        Me.lblItemCnt.Size = New System.Drawing.Size(19, 20)
        Me.lblItemCnt.TabIndex = 1
        Me.lblItemCnt.Text = "0"
        '
        'grpItemLines
        '
        Me.grpItemLines.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpItemLines.Controls.Add(Me.lblOrdTot)
        Me.grpItemLines.Controls.Add(Me.lblCustomer)
        Me.grpItemLines.Controls.Add(Me.chkExportOrder)
        Me.grpItemLines.Controls.Add(Me.grpLines)
        Me.grpItemLines.Controls.Add(Me.grpItemEntry)
        Me.grpItemLines.Controls.Add(Me.btnExit)
        Me.grpItemLines.Controls.Add(Me.btnSave)
        Me.grpItemLines.Controls.Add(Me.btnDelete)
        Me.grpItemLines.Controls.Add(Me.btnHelp)
        Me.grpItemLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpItemLines.Location = New System.Drawing.Point(347, 12)
        Me.grpItemLines.Name = "grpItemLines"
        Me.grpItemLines.Size = New System.Drawing.Size(649, 588)
        Me.grpItemLines.TabIndex = 3
        Me.grpItemLines.TabStop = False
        Me.grpItemLines.Text = "Item Lines"
        '
        'lblOrdTot
        '
        Me.lblOrdTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrdTot.AutoSize = True
        Me.lblOrdTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrdTot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblOrdTot.Location = New System.Drawing.Point(535, 20)
        Me.lblOrdTot.Name = "lblOrdTot"
        Me.lblOrdTot.Size = New System.Drawing.Size(21, 24)
        Me.lblOrdTot.TabIndex = 16
        Me.lblOrdTot.Text = "0"
        Me.lblOrdTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLines
        '
        Me.grpLines.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLines.Controls.Add(Me.btnSort)
        Me.grpLines.Controls.Add(Me.lblBattery)
        Me.grpLines.Controls.Add(Me.picAutoSave)
        Me.grpLines.Controls.Add(Me.chkShowAllCol)
        Me.grpLines.Controls.Add(Me.lblProblemItems)
        Me.grpLines.Controls.Add(Me.chkAudio)
        Me.grpLines.Controls.Add(Me.dgLines)
        Me.grpLines.Controls.Add(Me.btnScannerClear)
        Me.grpLines.Controls.Add(Me.wmPlayer)
        Me.grpLines.Controls.Add(Me.btnScannerDump)
        Me.grpLines.Controls.Add(Me.Label9)
        Me.grpLines.Controls.Add(Me.lblPieceCnt)
        Me.grpLines.Controls.Add(Me.Label8)
        Me.grpLines.Controls.Add(Me.lblItemCnt)
        Me.grpLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLines.Location = New System.Drawing.Point(20, 160)
        Me.grpLines.Name = "grpLines"
        Me.grpLines.Size = New System.Drawing.Size(616, 359)
        Me.grpLines.TabIndex = 14
        Me.grpLines.TabStop = False
        '
        'btnSort
        '
        Me.btnSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSort.Location = New System.Drawing.Point(528, 122)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(84, 44)
        Me.btnSort.TabIndex = 21
        Me.btnSort.Text = "Line Sort"
        Me.btnSort.UseVisualStyleBackColor = True
        '
        'lblBattery
        '
        Me.lblBattery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBattery.AutoSize = True
        Me.lblBattery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBattery.ForeColor = System.Drawing.Color.Maroon
        Me.lblBattery.Location = New System.Drawing.Point(525, 182)
        Me.lblBattery.Name = "lblBattery"
        Me.lblBattery.Size = New System.Drawing.Size(85, 13)
        Me.lblBattery.TabIndex = 20
        Me.lblBattery.Text = "Battery: 100%"
        Me.lblBattery.Visible = False
        '
        'picAutoSave
        '
        Me.picAutoSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAutoSave.Image = CType(resources.GetObject("picAutoSave.Image"), System.Drawing.Image)
        Me.picAutoSave.Location = New System.Drawing.Point(528, 198)
        Me.picAutoSave.Name = "picAutoSave"
        Me.picAutoSave.Size = New System.Drawing.Size(82, 48)
        Me.picAutoSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAutoSave.TabIndex = 19
        Me.picAutoSave.TabStop = False
        Me.picAutoSave.Visible = False
        '
        'chkShowAllCol
        '
        Me.chkShowAllCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAllCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAllCol.Location = New System.Drawing.Point(526, 66)
        Me.chkShowAllCol.Name = "chkShowAllCol"
        Me.chkShowAllCol.Size = New System.Drawing.Size(80, 44)
        Me.chkShowAllCol.TabIndex = 3
        Me.chkShowAllCol.Text = "Show All Columns"
        Me.chkShowAllCol.UseVisualStyleBackColor = True
        '
        'chkAudio
        '
        Me.chkAudio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAudio.Location = New System.Drawing.Point(526, 15)
        Me.chkAudio.Name = "chkAudio"
        Me.chkAudio.Size = New System.Drawing.Size(82, 44)
        Me.chkAudio.TabIndex = 2
        Me.chkAudio.Text = "Audio Feedback"
        Me.chkAudio.UseVisualStyleBackColor = True
        '
        'dgLines
        '
        Me.dgLines.AllowUserToAddRows = False
        Me.dgLines.AllowUserToDeleteRows = False
        Me.dgLines.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgLines.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgLines.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgLines.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLines.Location = New System.Drawing.Point(6, 19)
        Me.dgLines.MultiSelect = False
        Me.dgLines.Name = "dgLines"
        Me.dgLines.ReadOnly = True
        Me.dgLines.RowHeadersVisible = False
        Me.dgLines.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLines.Size = New System.Drawing.Size(507, 304)
        Me.dgLines.TabIndex = 1
        '
        'btnScannerClear
        '
        Me.btnScannerClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScannerClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScannerClear.Location = New System.Drawing.Point(526, 252)
        Me.btnScannerClear.Name = "btnScannerClear"
        Me.btnScannerClear.Size = New System.Drawing.Size(84, 44)
        Me.btnScannerClear.TabIndex = 5
        Me.btnScannerClear.Text = "&Clear"
        Me.btnScannerClear.UseVisualStyleBackColor = True
        '
        'wmPlayer
        '
        Me.wmPlayer.Enabled = True
        Me.wmPlayer.Location = New System.Drawing.Point(6, 175)
        Me.wmPlayer.Name = "wmPlayer"
        Me.wmPlayer.OcxState = CType(resources.GetObject("wmPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmPlayer.Size = New System.Drawing.Size(75, 59)
        Me.wmPlayer.TabIndex = 18
        Me.wmPlayer.Visible = False
        '
        'btnScannerDump
        '
        Me.btnScannerDump.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScannerDump.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScannerDump.Location = New System.Drawing.Point(526, 302)
        Me.btnScannerDump.Name = "btnScannerDump"
        Me.btnScannerDump.Size = New System.Drawing.Size(84, 44)
        Me.btnScannerDump.TabIndex = 4
        Me.btnScannerDump.Text = "&Load"
        Me.btnScannerDump.UseVisualStyleBackColor = True
        '
        'grpItemEntry
        '
        Me.grpItemEntry.Controls.Add(Me.btn10Key)
        Me.grpItemEntry.Controls.Add(Me.lblItemDescription)
        Me.grpItemEntry.Controls.Add(Me.chkQtyEntry)
        Me.grpItemEntry.Controls.Add(Me.cboItemUnit)
        Me.grpItemEntry.Controls.Add(Me.Label4)
        Me.grpItemEntry.Controls.Add(Me.btnItemSearch)
        Me.grpItemEntry.Controls.Add(Me.Label7)
        Me.grpItemEntry.Controls.Add(Me.Label6)
        Me.grpItemEntry.Controls.Add(Me.txtQty)
        Me.grpItemEntry.Controls.Add(Me.txtItemNo)
        Me.grpItemEntry.Enabled = False
        Me.grpItemEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpItemEntry.Location = New System.Drawing.Point(20, 47)
        Me.grpItemEntry.Name = "grpItemEntry"
        Me.grpItemEntry.Size = New System.Drawing.Size(616, 107)
        Me.grpItemEntry.TabIndex = 12
        Me.grpItemEntry.TabStop = False
        Me.grpItemEntry.Text = "Order Entry (enter on Qty to add line)"
        '
        'btn10Key
        '
        Me.btn10Key.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn10Key.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn10Key.Location = New System.Drawing.Point(519, 60)
        Me.btn10Key.Name = "btn10Key"
        Me.btn10Key.Size = New System.Drawing.Size(84, 44)
        Me.btn10Key.TabIndex = 20
        Me.btn10Key.Text = "10-Key"
        Me.btn10Key.UseVisualStyleBackColor = True
        '
        'lblItemDescription
        '
        Me.lblItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemDescription.AutoSize = True
        Me.lblItemDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.ForeColor = System.Drawing.Color.Red
        Me.lblItemDescription.Location = New System.Drawing.Point(26, 76)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(20, 17)
        Me.lblItemDescription.TabIndex = 19
        Me.lblItemDescription.Text = "..."
        '
        'chkQtyEntry
        '
        Me.chkQtyEntry.AutoSize = True
        Me.chkQtyEntry.Checked = True
        Me.chkQtyEntry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQtyEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQtyEntry.Location = New System.Drawing.Point(195, 25)
        Me.chkQtyEntry.Name = "chkQtyEntry"
        Me.chkQtyEntry.Size = New System.Drawing.Size(117, 21)
        Me.chkQtyEntry.TabIndex = 4
        Me.chkQtyEntry.Text = "Quantity Entry"
        Me.chkQtyEntry.UseVisualStyleBackColor = True
        '
        'cboItemUnit
        '
        Me.cboItemUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemUnit.FormattingEnabled = True
        Me.cboItemUnit.Location = New System.Drawing.Point(387, 44)
        Me.cboItemUnit.Name = "cboItemUnit"
        Me.cboItemUnit.Size = New System.Drawing.Size(110, 28)
        Me.cboItemUnit.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(426, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Unit"
        '
        'btnItemSearch
        '
        Me.btnItemSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnItemSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemSearch.Location = New System.Drawing.Point(519, 13)
        Me.btnItemSearch.Name = "btnItemSearch"
        Me.btnItemSearch.Size = New System.Drawing.Size(84, 44)
        Me.btnItemSearch.TabIndex = 3
        Me.btnItemSearch.Text = "Sea&rch"
        Me.btnItemSearch.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(351, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Qty"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(27, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Item# or UPC#"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(339, 47)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(42, 26)
        Me.txtQty.TabIndex = 1
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(30, 46)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(303, 26)
        Me.txtItemNo.TabIndex = 0
        '
        'mnuLineGrid
        '
        Me.mnuLineGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.EditAllToolStripMenuItem})
        Me.mnuLineGrid.Name = "mnuLineGrid"
        Me.mnuLineGrid.Size = New System.Drawing.Size(112, 70)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'EditAllToolStripMenuItem
        '
        Me.EditAllToolStripMenuItem.Name = "EditAllToolStripMenuItem"
        Me.EditAllToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.EditAllToolStripMenuItem.Text = "Edit All"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 172)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(329, 381)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpOrdHdr)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(321, 348)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Header"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpOrdHdr
        '
        Me.grpOrdHdr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOrdHdr.Controls.Add(Me.dtpShipDate)
        Me.grpOrdHdr.Controls.Add(Me.lblDefReasonHdr)
        Me.grpOrdHdr.Controls.Add(Me.cboDefReason)
        Me.grpOrdHdr.Controls.Add(Me.lblWarehouse)
        Me.grpOrdHdr.Controls.Add(Me.cboWarehouse)
        Me.grpOrdHdr.Controls.Add(Me.lblUnit)
        Me.grpOrdHdr.Controls.Add(Me.cboUnit)
        Me.grpOrdHdr.Controls.Add(Me.txtPO)
        Me.grpOrdHdr.Controls.Add(Me.lblPOHeader)
        Me.grpOrdHdr.Controls.Add(Me.cboOrderType)
        Me.grpOrdHdr.Controls.Add(Me.Label2)
        Me.grpOrdHdr.Controls.Add(Me.txtMessage)
        Me.grpOrdHdr.Controls.Add(Me.Label5)
        Me.grpOrdHdr.Controls.Add(Me.txtRoute)
        Me.grpOrdHdr.Controls.Add(Me.lblRouteHeader)
        Me.grpOrdHdr.Controls.Add(Me.Label1)
        Me.grpOrdHdr.Controls.Add(Me.txtRemoteOrderNo)
        Me.grpOrdHdr.Enabled = False
        Me.grpOrdHdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOrdHdr.Location = New System.Drawing.Point(16, 6)
        Me.grpOrdHdr.Name = "grpOrdHdr"
        Me.grpOrdHdr.Size = New System.Drawing.Size(296, 336)
        Me.grpOrdHdr.TabIndex = 3
        Me.grpOrdHdr.TabStop = False
        Me.grpOrdHdr.Text = "Order Header"
        '
        'dtpShipDate
        '
        Me.dtpShipDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpShipDate.Location = New System.Drawing.Point(117, 212)
        Me.dtpShipDate.Name = "dtpShipDate"
        Me.dtpShipDate.Size = New System.Drawing.Size(125, 29)
        Me.dtpShipDate.TabIndex = 15
        '
        'lblDefReasonHdr
        '
        Me.lblDefReasonHdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefReasonHdr.Location = New System.Drawing.Point(17, 281)
        Me.lblDefReasonHdr.Name = "lblDefReasonHdr"
        Me.lblDefReasonHdr.Size = New System.Drawing.Size(86, 42)
        Me.lblDefReasonHdr.TabIndex = 14
        Me.lblDefReasonHdr.Text = "Default Reason"
        Me.lblDefReasonHdr.Visible = False
        '
        'cboDefReason
        '
        Me.cboDefReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefReason.FormattingEnabled = True
        Me.cboDefReason.Location = New System.Drawing.Point(116, 295)
        Me.cboDefReason.Name = "cboDefReason"
        Me.cboDefReason.Size = New System.Drawing.Size(165, 28)
        Me.cboDefReason.TabIndex = 13
        Me.cboDefReason.Visible = False
        '
        'lblWarehouse
        '
        Me.lblWarehouse.AutoSize = True
        Me.lblWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarehouse.Location = New System.Drawing.Point(17, 109)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(50, 20)
        Me.lblWarehouse.TabIndex = 12
        Me.lblWarehouse.Text = "Whse"
        Me.lblWarehouse.Visible = False
        '
        'cboWarehouse
        '
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWarehouse.FormattingEnabled = True
        Me.cboWarehouse.Location = New System.Drawing.Point(117, 103)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.Size = New System.Drawing.Size(164, 28)
        Me.cboWarehouse.TabIndex = 3
        Me.cboWarehouse.Visible = False
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit.Location = New System.Drawing.Point(16, 250)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(94, 20)
        Me.lblUnit.TabIndex = 10
        Me.lblUnit.Text = "Default Unit"
        Me.lblUnit.Visible = False
        '
        'cboUnit
        '
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Location = New System.Drawing.Point(116, 251)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(165, 28)
        Me.cboUnit.TabIndex = 7
        Me.cboUnit.Visible = False
        '
        'txtPO
        '
        Me.txtPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPO.Location = New System.Drawing.Point(117, 175)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(164, 26)
        Me.txtPO.TabIndex = 5
        '
        'lblPOHeader
        '
        Me.lblPOHeader.AutoSize = True
        Me.lblPOHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPOHeader.Location = New System.Drawing.Point(17, 178)
        Me.lblPOHeader.Name = "lblPOHeader"
        Me.lblPOHeader.Size = New System.Drawing.Size(40, 20)
        Me.lblPOHeader.TabIndex = 8
        Me.lblPOHeader.Text = "PO#"
        '
        'cboOrderType
        '
        Me.cboOrderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrderType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrderType.FormattingEnabled = True
        Me.cboOrderType.Location = New System.Drawing.Point(116, 65)
        Me.cboOrderType.Name = "cboOrderType"
        Me.cboOrderType.Size = New System.Drawing.Size(165, 28)
        Me.cboOrderType.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Order Type"
        '
        'txtMessage
        '
        Me.txtMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(116, 141)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(165, 26)
        Me.txtMessage.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Message"
        '
        'txtRoute
        '
        Me.txtRoute.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute.Location = New System.Drawing.Point(117, 212)
        Me.txtRoute.Name = "txtRoute"
        Me.txtRoute.Size = New System.Drawing.Size(71, 26)
        Me.txtRoute.TabIndex = 6
        '
        'lblRouteHeader
        '
        Me.lblRouteHeader.AutoSize = True
        Me.lblRouteHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouteHeader.Location = New System.Drawing.Point(16, 212)
        Me.lblRouteHeader.Name = "lblRouteHeader"
        Me.lblRouteHeader.Size = New System.Drawing.Size(53, 20)
        Me.lblRouteHeader.TabIndex = 4
        Me.lblRouteHeader.Text = "Route"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Internal #"
        '
        'txtRemoteOrderNo
        '
        Me.txtRemoteOrderNo.Enabled = False
        Me.txtRemoteOrderNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemoteOrderNo.Location = New System.Drawing.Point(117, 28)
        Me.txtRemoteOrderNo.Name = "txtRemoteOrderNo"
        Me.txtRemoteOrderNo.Size = New System.Drawing.Size(74, 26)
        Me.txtRemoteOrderNo.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpDC)
        Me.TabPage2.Controls.Add(Me.grpCompany)
        Me.TabPage2.Controls.Add(Me.btnPrintLabels)
        Me.TabPage2.Controls.Add(Me.btnSaveAsOS)
        Me.TabPage2.Controls.Add(Me.btnPrint)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(321, 348)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "External"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpDC
        '
        Me.grpDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDC.Controls.Add(Me.lblDCUser)
        Me.grpDC.Controls.Add(Me.lblDCSite)
        Me.grpDC.Controls.Add(Me.btnDC)
        Me.grpDC.Location = New System.Drawing.Point(9, 16)
        Me.grpDC.Name = "grpDC"
        Me.grpDC.Size = New System.Drawing.Size(306, 97)
        Me.grpDC.TabIndex = 12
        Me.grpDC.TabStop = False
        Me.grpDC.Text = "CALRODOR Connect"
        '
        'lblDCUser
        '
        Me.lblDCUser.AutoSize = True
        Me.lblDCUser.Location = New System.Drawing.Point(125, 46)
        Me.lblDCUser.Name = "lblDCUser"
        Me.lblDCUser.Size = New System.Drawing.Size(40, 20)
        Me.lblDCUser.TabIndex = 14
        Me.lblDCUser.Text = "user"
        '
        'lblDCSite
        '
        Me.lblDCSite.AutoSize = True
        Me.lblDCSite.Location = New System.Drawing.Point(6, 22)
        Me.lblDCSite.Name = "lblDCSite"
        Me.lblDCSite.Size = New System.Drawing.Size(144, 20)
        Me.lblDCSite.TabIndex = 13
        Me.lblDCSite.Text = "www.company.com"
        '
        'btnDC
        '
        Me.btnDC.Enabled = False
        Me.btnDC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDC.Location = New System.Drawing.Point(8, 46)
        Me.btnDC.Name = "btnDC"
        Me.btnDC.Size = New System.Drawing.Size(84, 44)
        Me.btnDC.TabIndex = 10
        Me.btnDC.Text = "Go"
        Me.btnDC.UseVisualStyleBackColor = True
        '
        'grpCompany
        '
        Me.grpCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCompany.Controls.Add(Me.lblCompanySite)
        Me.grpCompany.Controls.Add(Me.btnPortal)
        Me.grpCompany.Location = New System.Drawing.Point(9, 119)
        Me.grpCompany.Name = "grpCompany"
        Me.grpCompany.Size = New System.Drawing.Size(306, 102)
        Me.grpCompany.TabIndex = 11
        Me.grpCompany.TabStop = False
        Me.grpCompany.Text = "Company Portal"
        '
        'lblCompanySite
        '
        Me.lblCompanySite.AutoSize = True
        Me.lblCompanySite.Location = New System.Drawing.Point(6, 23)
        Me.lblCompanySite.Name = "lblCompanySite"
        Me.lblCompanySite.Size = New System.Drawing.Size(144, 20)
        Me.lblCompanySite.TabIndex = 12
        Me.lblCompanySite.Text = "www.company.com"
        '
        'btnPortal
        '
        Me.btnPortal.Enabled = False
        Me.btnPortal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPortal.Location = New System.Drawing.Point(8, 52)
        Me.btnPortal.Name = "btnPortal"
        Me.btnPortal.Size = New System.Drawing.Size(84, 44)
        Me.btnPortal.TabIndex = 11
        Me.btnPortal.Text = "Go"
        Me.btnPortal.UseVisualStyleBackColor = True
        '
        'btnPrintLabels
        '
        Me.btnPrintLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrintLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintLabels.Location = New System.Drawing.Point(186, 298)
        Me.btnPrintLabels.Name = "btnPrintLabels"
        Me.btnPrintLabels.Size = New System.Drawing.Size(84, 44)
        Me.btnPrintLabels.TabIndex = 6
        Me.btnPrintLabels.Text = "Labels"
        Me.btnPrintLabels.UseVisualStyleBackColor = True
        Me.btnPrintLabels.Visible = False
        '
        'btnSaveAsOS
        '
        Me.btnSaveAsOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAsOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveAsOS.Location = New System.Drawing.Point(96, 298)
        Me.btnSaveAsOS.Name = "btnSaveAsOS"
        Me.btnSaveAsOS.Size = New System.Drawing.Size(84, 44)
        Me.btnSaveAsOS.TabIndex = 5
        Me.btnSaveAsOS.Text = "Template"
        Me.btnSaveAsOS.UseVisualStyleBackColor = True
        Me.btnSaveAsOS.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(6, 297)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(84, 44)
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnHistory)
        Me.TabPage3.Controls.Add(Me.btnDOHistory)
        Me.TabPage3.Controls.Add(Me.btnHotList)
        Me.TabPage3.Controls.Add(Me.btnDORefresh)
        Me.TabPage3.Controls.Add(Me.dgDO)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(321, 348)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "CALRODOR Office"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnDOHistory
        '
        Me.btnDOHistory.Enabled = False
        Me.btnDOHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDOHistory.Location = New System.Drawing.Point(95, 5)
        Me.btnDOHistory.Name = "btnDOHistory"
        Me.btnDOHistory.Size = New System.Drawing.Size(84, 44)
        Me.btnDOHistory.TabIndex = 9
        Me.btnDOHistory.Text = "History"
        Me.btnDOHistory.UseVisualStyleBackColor = True
        '
        'btnHotList
        '
        Me.btnHotList.Enabled = False
        Me.btnHotList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHotList.Location = New System.Drawing.Point(5, 5)
        Me.btnHotList.Name = "btnHotList"
        Me.btnHotList.Size = New System.Drawing.Size(84, 44)
        Me.btnHotList.TabIndex = 8
        Me.btnHotList.Text = "Hot List"
        Me.btnHotList.UseVisualStyleBackColor = True
        '
        'btnDORefresh
        '
        Me.btnDORefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDORefresh.Enabled = False
        Me.btnDORefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDORefresh.Location = New System.Drawing.Point(5, 300)
        Me.btnDORefresh.Name = "btnDORefresh"
        Me.btnDORefresh.Size = New System.Drawing.Size(84, 44)
        Me.btnDORefresh.TabIndex = 7
        Me.btnDORefresh.Text = "Refresh"
        Me.btnDORefresh.UseVisualStyleBackColor = True
        '
        'dgDO
        '
        Me.dgDO.AllowUserToAddRows = False
        Me.dgDO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDO.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgDO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDO.Enabled = False
        Me.dgDO.Location = New System.Drawing.Point(5, 55)
        Me.dgDO.Name = "dgDO"
        Me.dgDO.ReadOnly = True
        Me.dgDO.Size = New System.Drawing.Size(309, 239)
        Me.dgDO.TabIndex = 0
        '
        'btnHistory
        '
        Me.btnHistory.Enabled = False
        Me.btnHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHistory.Location = New System.Drawing.Point(185, 5)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(84, 44)
        Me.btnHistory.TabIndex = 10
        Me.btnHistory.Text = "Device"
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'frmLANTAZOOrderEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 609)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpItemLines)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblMessage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLANTAZOOrderEdit"
        Me.Text = "CALRODOR Express - Order Edit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpItemLines.ResumeLayout(False)
        Me.grpItemLines.PerformLayout()
        Me.grpLines.ResumeLayout(False)
        Me.grpLines.PerformLayout()
        CType(Me.picAutoSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpItemEntry.ResumeLayout(False)
        Me.grpItemEntry.PerformLayout()
        Me.mnuLineGrid.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpOrdHdr.ResumeLayout(False)
        Me.grpOrdHdr.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grpDC.ResumeLayout(False)
        Me.grpDC.PerformLayout()
        Me.grpCompany.ResumeLayout(False)
        Me.grpCompany.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgDO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
