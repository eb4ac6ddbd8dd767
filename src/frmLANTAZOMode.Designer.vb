<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOMode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLANTAZOMode))
        Me.grpLabelPrinting = New System.Windows.Forms.GroupBox
        Me.chkAllowAutoLabels = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVersions = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSheets = New System.Windows.Forms.TextBox
        Me.chkDOReporting = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkLabelPrinting = New System.Windows.Forms.CheckBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.grpRestrict = New System.Windows.Forms.GroupBox
        Me.lbxWarehouses = New System.Windows.Forms.ListBox
        Me.lbxCreditReasons = New System.Windows.Forms.ListBox
        Me.chkDefaultCreditToUM1 = New System.Windows.Forms.CheckBox
        Me.chkAutoUpdateFiles = New System.Windows.Forms.CheckBox
        Me.chkClearScanner = New System.Windows.Forms.CheckBox
        Me.chkMultipleWarehouse = New System.Windows.Forms.CheckBox
        Me.chkAllowRetailInv = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkAllowPO = New System.Windows.Forms.CheckBox
        Me.chkAllowRoutes = New System.Windows.Forms.CheckBox
        Me.chkAllowPrebooks = New System.Windows.Forms.CheckBox
        Me.chkAllowLabels = New System.Windows.Forms.CheckBox
        Me.chkAllowedCR = New System.Windows.Forms.CheckBox
        Me.chkAllowPriceChg = New System.Windows.Forms.CheckBox
        Me.grpUnits = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkUnit1 = New System.Windows.Forms.CheckBox
        Me.chkUnit4 = New System.Windows.Forms.CheckBox
        Me.chkUnit2 = New System.Windows.Forms.CheckBox
        Me.chkUnit3 = New System.Windows.Forms.CheckBox
        Me.btnTest = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.grpMode = New System.Windows.Forms.GroupBox
        Me.chkClearExisting = New System.Windows.Forms.CheckBox
        Me.btnActivate = New System.Windows.Forms.Button
        Me.nudSeq = New System.Windows.Forms.NumericUpDown
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDevice = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCustNo = New System.Windows.Forms.TextBox
        Me.lblMode = New System.Windows.Forms.Label
        Me.lblSlsmnNo = New System.Windows.Forms.Label
        Me.txtSlsmnNo = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.chkDACConnect = New System.Windows.Forms.CheckBox
        Me.chkCompanyWeb = New System.Windows.Forms.CheckBox
        Me.chkScreenRotate = New System.Windows.Forms.CheckBox
        Me.grpLabelPrinting.SuspendLayout()
        Me.grpRestrict.SuspendLayout()
        Me.grpUnits.SuspendLayout()
        Me.grpMode.SuspendLayout()
        CType(Me.nudSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpLabelPrinting
        '
        Me.grpLabelPrinting.Controls.Add(Me.chkCompanyWeb)
        Me.grpLabelPrinting.Controls.Add(Me.chkDACConnect)
        Me.grpLabelPrinting.Controls.Add(Me.chkAllowAutoLabels)
        Me.grpLabelPrinting.Controls.Add(Me.Label8)
        Me.grpLabelPrinting.Controls.Add(Me.txtVersions)
        Me.grpLabelPrinting.Controls.Add(Me.Label7)
        Me.grpLabelPrinting.Controls.Add(Me.txtSheets)
        Me.grpLabelPrinting.Controls.Add(Me.chkDOReporting)
        Me.grpLabelPrinting.Controls.Add(Me.Label6)
        Me.grpLabelPrinting.Controls.Add(Me.chkLabelPrinting)
        Me.grpLabelPrinting.Enabled = False
        Me.grpLabelPrinting.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLabelPrinting.Location = New System.Drawing.Point(583, 12)
        Me.grpLabelPrinting.Name = "grpLabelPrinting"
        Me.grpLabelPrinting.Size = New System.Drawing.Size(385, 213)
        Me.grpLabelPrinting.TabIndex = 28
        Me.grpLabelPrinting.TabStop = False
        Me.grpLabelPrinting.Text = "Optional Functionality"
        '
        'chkAllowAutoLabels
        '
        Me.chkAllowAutoLabels.AutoSize = True
        Me.chkAllowAutoLabels.Enabled = False
        Me.chkAllowAutoLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowAutoLabels.Location = New System.Drawing.Point(19, 102)
        Me.chkAllowAutoLabels.Name = "chkAllowAutoLabels"
        Me.chkAllowAutoLabels.Size = New System.Drawing.Size(154, 24)
        Me.chkAllowAutoLabels.TabIndex = 17
        Me.chkAllowAutoLabels.Text = "Allow Auto Labels"
        Me.chkAllowAutoLabels.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Versions"
        '
        'txtVersions
        '
        Me.txtVersions.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersions.Location = New System.Drawing.Point(95, 166)
        Me.txtVersions.Name = "txtVersions"
        Me.txtVersions.ReadOnly = True
        Me.txtVersions.Size = New System.Drawing.Size(125, 26)
        Me.txtVersions.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Sheets"
        '
        'txtSheets
        '
        Me.txtSheets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSheets.Location = New System.Drawing.Point(95, 131)
        Me.txtSheets.Name = "txtSheets"
        Me.txtSheets.ReadOnly = True
        Me.txtSheets.Size = New System.Drawing.Size(125, 26)
        Me.txtSheets.TabIndex = 18
        '
        'chkDOReporting
        '
        Me.chkDOReporting.AutoSize = True
        Me.chkDOReporting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDOReporting.Location = New System.Drawing.Point(235, 102)
        Me.chkDOReporting.Name = "chkDOReporting"
        Me.chkDOReporting.Size = New System.Drawing.Size(108, 24)
        Me.chkDOReporting.TabIndex = 17
        Me.chkDOReporting.Text = "DAC Office"
        Me.chkDOReporting.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(363, 42)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Contact SELTAVO at 555.010.0100 x100 for information on how to license this functiona" & _
            "lity."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLabelPrinting
        '
        Me.chkLabelPrinting.AutoSize = True
        Me.chkLabelPrinting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLabelPrinting.Location = New System.Drawing.Point(19, 75)
        Me.chkLabelPrinting.Name = "chkLabelPrinting"
        Me.chkLabelPrinting.Size = New System.Drawing.Size(210, 24)
        Me.chkLabelPrinting.TabIndex = 15
        Me.chkLabelPrinting.Text = "Retail Shelf Label Printing"
        Me.chkLabelPrinting.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(11, 557)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(84, 44)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        '
        'grpRestrict
        '
        Me.grpRestrict.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpRestrict.Controls.Add(Me.chkScreenRotate)
        Me.grpRestrict.Controls.Add(Me.lbxWarehouses)
        Me.grpRestrict.Controls.Add(Me.lbxCreditReasons)
        Me.grpRestrict.Controls.Add(Me.chkDefaultCreditToUM1)
        Me.grpRestrict.Controls.Add(Me.chkAutoUpdateFiles)
        Me.grpRestrict.Controls.Add(Me.chkClearScanner)
        Me.grpRestrict.Controls.Add(Me.chkMultipleWarehouse)
        Me.grpRestrict.Controls.Add(Me.chkAllowRetailInv)
        Me.grpRestrict.Controls.Add(Me.Label3)
        Me.grpRestrict.Controls.Add(Me.chkAllowPO)
        Me.grpRestrict.Controls.Add(Me.chkAllowRoutes)
        Me.grpRestrict.Controls.Add(Me.chkAllowPrebooks)
        Me.grpRestrict.Controls.Add(Me.chkAllowLabels)
        Me.grpRestrict.Controls.Add(Me.chkAllowedCR)
        Me.grpRestrict.Controls.Add(Me.chkAllowPriceChg)
        Me.grpRestrict.Enabled = False
        Me.grpRestrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRestrict.Location = New System.Drawing.Point(12, 231)
        Me.grpRestrict.Name = "grpRestrict"
        Me.grpRestrict.Size = New System.Drawing.Size(956, 281)
        Me.grpRestrict.TabIndex = 21
        Me.grpRestrict.TabStop = False
        Me.grpRestrict.Text = "Restrictions"
        '
        'lbxWarehouses
        '
        Me.lbxWarehouses.Enabled = False
        Me.lbxWarehouses.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxWarehouses.FormattingEnabled = True
        Me.lbxWarehouses.ItemHeight = 20
        Me.lbxWarehouses.Location = New System.Drawing.Point(237, 131)
        Me.lbxWarehouses.Name = "lbxWarehouses"
        Me.lbxWarehouses.Size = New System.Drawing.Size(116, 144)
        Me.lbxWarehouses.TabIndex = 19
        '
        'lbxCreditReasons
        '
        Me.lbxCreditReasons.Enabled = False
        Me.lbxCreditReasons.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxCreditReasons.FormattingEnabled = True
        Me.lbxCreditReasons.ItemHeight = 20
        Me.lbxCreditReasons.Location = New System.Drawing.Point(17, 131)
        Me.lbxCreditReasons.Name = "lbxCreditReasons"
        Me.lbxCreditReasons.Size = New System.Drawing.Size(214, 144)
        Me.lbxCreditReasons.TabIndex = 18
        '
        'chkDefaultCreditToUM1
        '
        Me.chkDefaultCreditToUM1.AutoSize = True
        Me.chkDefaultCreditToUM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultCreditToUM1.Location = New System.Drawing.Point(613, 212)
        Me.chkDefaultCreditToUM1.Name = "chkDefaultCreditToUM1"
        Me.chkDefaultCreditToUM1.Size = New System.Drawing.Size(190, 24)
        Me.chkDefaultCreditToUM1.TabIndex = 17
        Me.chkDefaultCreditToUM1.Text = "Default Credits to UM1"
        Me.chkDefaultCreditToUM1.UseVisualStyleBackColor = True
        '
        'chkAutoUpdateFiles
        '
        Me.chkAutoUpdateFiles.AutoSize = True
        Me.chkAutoUpdateFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoUpdateFiles.Location = New System.Drawing.Point(382, 242)
        Me.chkAutoUpdateFiles.Name = "chkAutoUpdateFiles"
        Me.chkAutoUpdateFiles.Size = New System.Drawing.Size(156, 24)
        Me.chkAutoUpdateFiles.TabIndex = 16
        Me.chkAutoUpdateFiles.Text = "Auto Update Files"
        Me.chkAutoUpdateFiles.UseVisualStyleBackColor = True
        '
        'chkClearScanner
        '
        Me.chkClearScanner.AutoSize = True
        Me.chkClearScanner.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClearScanner.Location = New System.Drawing.Point(382, 212)
        Me.chkClearScanner.Name = "chkClearScanner"
        Me.chkClearScanner.Size = New System.Drawing.Size(208, 24)
        Me.chkClearScanner.TabIndex = 15
        Me.chkClearScanner.Text = "Clear Scanner After Load"
        Me.chkClearScanner.UseVisualStyleBackColor = True
        '
        'chkMultipleWarehouse
        '
        Me.chkMultipleWarehouse.AutoSize = True
        Me.chkMultipleWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultipleWarehouse.Location = New System.Drawing.Point(237, 101)
        Me.chkMultipleWarehouse.Name = "chkMultipleWarehouse"
        Me.chkMultipleWarehouse.Size = New System.Drawing.Size(127, 24)
        Me.chkMultipleWarehouse.TabIndex = 14
        Me.chkMultipleWarehouse.Text = "Multiple Whse"
        Me.chkMultipleWarehouse.UseVisualStyleBackColor = True
        '
        'chkAllowRetailInv
        '
        Me.chkAllowRetailInv.AutoSize = True
        Me.chkAllowRetailInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowRetailInv.Location = New System.Drawing.Point(612, 122)
        Me.chkAllowRetailInv.Name = "chkAllowRetailInv"
        Me.chkAllowRetailInv.Size = New System.Drawing.Size(179, 24)
        Me.chkAllowRetailInv.TabIndex = 6
        Me.chkAllowRetailInv.Text = "Allow Retail Inventory"
        Me.chkAllowRetailInv.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(936, 72)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'chkAllowPO
        '
        Me.chkAllowPO.AutoSize = True
        Me.chkAllowPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowPO.Location = New System.Drawing.Point(612, 182)
        Me.chkAllowPO.Name = "chkAllowPO"
        Me.chkAllowPO.Size = New System.Drawing.Size(132, 24)
        Me.chkAllowPO.TabIndex = 5
        Me.chkAllowPO.Text = "Allow PO Entry"
        Me.chkAllowPO.UseVisualStyleBackColor = True
        '
        'chkAllowRoutes
        '
        Me.chkAllowRoutes.AutoSize = True
        Me.chkAllowRoutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowRoutes.Location = New System.Drawing.Point(382, 182)
        Me.chkAllowRoutes.Name = "chkAllowRoutes"
        Me.chkAllowRoutes.Size = New System.Drawing.Size(154, 24)
        Me.chkAllowRoutes.TabIndex = 4
        Me.chkAllowRoutes.Text = "Allow Route Entry"
        Me.chkAllowRoutes.UseVisualStyleBackColor = True
        '
        'chkAllowPrebooks
        '
        Me.chkAllowPrebooks.AutoSize = True
        Me.chkAllowPrebooks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowPrebooks.Location = New System.Drawing.Point(613, 152)
        Me.chkAllowPrebooks.Name = "chkAllowPrebooks"
        Me.chkAllowPrebooks.Size = New System.Drawing.Size(136, 24)
        Me.chkAllowPrebooks.TabIndex = 2
        Me.chkAllowPrebooks.Text = "Allow Prebooks"
        Me.chkAllowPrebooks.UseVisualStyleBackColor = True
        '
        'chkAllowLabels
        '
        Me.chkAllowLabels.AutoSize = True
        Me.chkAllowLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowLabels.Location = New System.Drawing.Point(383, 152)
        Me.chkAllowLabels.Name = "chkAllowLabels"
        Me.chkAllowLabels.Size = New System.Drawing.Size(181, 24)
        Me.chkAllowLabels.TabIndex = 1
        Me.chkAllowLabels.Text = "Allow Label Requests"
        Me.chkAllowLabels.UseVisualStyleBackColor = True
        '
        'chkAllowedCR
        '
        Me.chkAllowedCR.AutoSize = True
        Me.chkAllowedCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowedCR.Location = New System.Drawing.Point(18, 101)
        Me.chkAllowedCR.Name = "chkAllowedCR"
        Me.chkAllowedCR.Size = New System.Drawing.Size(119, 24)
        Me.chkAllowedCR.TabIndex = 0
        Me.chkAllowedCR.Text = "Allow Credits"
        Me.chkAllowedCR.UseVisualStyleBackColor = True
        '
        'chkAllowPriceChg
        '
        Me.chkAllowPriceChg.AutoSize = True
        Me.chkAllowPriceChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowPriceChg.Location = New System.Drawing.Point(383, 122)
        Me.chkAllowPriceChg.Name = "chkAllowPriceChg"
        Me.chkAllowPriceChg.Size = New System.Drawing.Size(172, 24)
        Me.chkAllowPriceChg.TabIndex = 3
        Me.chkAllowPriceChg.Text = "Allow Price Changes"
        Me.chkAllowPriceChg.UseVisualStyleBackColor = True
        '
        'grpUnits
        '
        Me.grpUnits.Controls.Add(Me.Label4)
        Me.grpUnits.Controls.Add(Me.chkUnit1)
        Me.grpUnits.Controls.Add(Me.chkUnit4)
        Me.grpUnits.Controls.Add(Me.chkUnit2)
        Me.grpUnits.Controls.Add(Me.chkUnit3)
        Me.grpUnits.Enabled = False
        Me.grpUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUnits.Location = New System.Drawing.Point(362, 12)
        Me.grpUnits.Name = "grpUnits"
        Me.grpUnits.Size = New System.Drawing.Size(214, 213)
        Me.grpUnits.TabIndex = 26
        Me.grpUnits.TabStop = False
        Me.grpUnits.Text = "Unit Scanning"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 69)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "If unit scanning is required, check off the units to include on the scan sheet."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUnit1
        '
        Me.chkUnit1.AutoSize = True
        Me.chkUnit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnit1.Location = New System.Drawing.Point(11, 108)
        Me.chkUnit1.Name = "chkUnit1"
        Me.chkUnit1.Size = New System.Drawing.Size(70, 24)
        Me.chkUnit1.TabIndex = 9
        Me.chkUnit1.Text = "Unit 1"
        Me.chkUnit1.UseVisualStyleBackColor = True
        '
        'chkUnit4
        '
        Me.chkUnit4.AutoSize = True
        Me.chkUnit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnit4.Location = New System.Drawing.Point(116, 142)
        Me.chkUnit4.Name = "chkUnit4"
        Me.chkUnit4.Size = New System.Drawing.Size(70, 24)
        Me.chkUnit4.TabIndex = 12
        Me.chkUnit4.Text = "Unit 4"
        Me.chkUnit4.UseVisualStyleBackColor = True
        '
        'chkUnit2
        '
        Me.chkUnit2.AutoSize = True
        Me.chkUnit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnit2.Location = New System.Drawing.Point(11, 142)
        Me.chkUnit2.Name = "chkUnit2"
        Me.chkUnit2.Size = New System.Drawing.Size(70, 24)
        Me.chkUnit2.TabIndex = 10
        Me.chkUnit2.Text = "Unit 2"
        Me.chkUnit2.UseVisualStyleBackColor = True
        '
        'chkUnit3
        '
        Me.chkUnit3.AutoSize = True
        Me.chkUnit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnit3.Location = New System.Drawing.Point(116, 108)
        Me.chkUnit3.Name = "chkUnit3"
        Me.chkUnit3.Size = New System.Drawing.Size(70, 24)
        Me.chkUnit3.TabIndex = 11
        Me.chkUnit3.Text = "Unit 3"
        Me.chkUnit3.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTest.Location = New System.Drawing.Point(101, 557)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(84, 44)
        Me.btnTest.TabIndex = 22
        Me.btnTest.Text = "&Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(191, 557)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(84, 44)
        Me.btnEdit.TabIndex = 23
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.chkClearExisting)
        Me.grpMode.Controls.Add(Me.btnActivate)
        Me.grpMode.Controls.Add(Me.nudSeq)
        Me.grpMode.Controls.Add(Me.cboMode)
        Me.grpMode.Controls.Add(Me.Label5)
        Me.grpMode.Controls.Add(Me.Label1)
        Me.grpMode.Controls.Add(Me.cboDevice)
        Me.grpMode.Controls.Add(Me.Label2)
        Me.grpMode.Controls.Add(Me.txtCustNo)
        Me.grpMode.Controls.Add(Me.lblMode)
        Me.grpMode.Controls.Add(Me.lblSlsmnNo)
        Me.grpMode.Controls.Add(Me.txtSlsmnNo)
        Me.grpMode.Enabled = False
        Me.grpMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMode.Location = New System.Drawing.Point(12, 12)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(344, 213)
        Me.grpMode.TabIndex = 20
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "Select Mode"
        '
        'chkClearExisting
        '
        Me.chkClearExisting.Checked = True
        Me.chkClearExisting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClearExisting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClearExisting.Location = New System.Drawing.Point(254, 74)
        Me.chkClearExisting.Name = "chkClearExisting"
        Me.chkClearExisting.Size = New System.Drawing.Size(84, 57)
        Me.chkClearExisting.TabIndex = 7
        Me.chkClearExisting.Text = "Clear Existing"
        Me.chkClearExisting.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(254, 158)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(84, 44)
        Me.btnActivate.TabIndex = 6
        Me.btnActivate.Text = "&Activate"
        '
        'nudSeq
        '
        Me.nudSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSeq.Location = New System.Drawing.Point(134, 174)
        Me.nudSeq.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudSeq.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudSeq.Name = "nudSeq"
        Me.nudSeq.Size = New System.Drawing.Size(98, 26)
        Me.nudSeq.TabIndex = 5
        Me.nudSeq.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'cboMode
        '
        Me.cboMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.Items.AddRange(New Object() {"Salesman", "Customer"})
        Me.cboMode.Location = New System.Drawing.Point(75, 34)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(157, 28)
        Me.cboMode.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Device Code: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mode:"
        '
        'cboDevice
        '
        Me.cboDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDevice.FormattingEnabled = True
        Me.cboDevice.Items.AddRange(New Object() {"0", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboDevice.Location = New System.Drawing.Point(134, 138)
        Me.cboDevice.Name = "cboDevice"
        Me.cboDevice.Size = New System.Drawing.Size(98, 28)
        Me.cboDevice.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Export Seq: "
        '
        'txtCustNo
        '
        Me.txtCustNo.Location = New System.Drawing.Point(122, 68)
        Me.txtCustNo.Name = "txtCustNo"
        Me.txtCustNo.Size = New System.Drawing.Size(110, 29)
        Me.txtCustNo.TabIndex = 2
        Me.txtCustNo.Text = "000000"
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(13, 74)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(91, 20)
        Me.lblMode.TabIndex = 2
        Me.lblMode.Text = "Customer#:"
        '
        'lblSlsmnNo
        '
        Me.lblSlsmnNo.AutoSize = True
        Me.lblSlsmnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlsmnNo.Location = New System.Drawing.Point(13, 106)
        Me.lblSlsmnNo.Name = "lblSlsmnNo"
        Me.lblSlsmnNo.Size = New System.Drawing.Size(93, 20)
        Me.lblSlsmnNo.TabIndex = 4
        Me.lblSlsmnNo.Text = "Salesman#:"
        '
        'txtSlsmnNo
        '
        Me.txtSlsmnNo.Location = New System.Drawing.Point(134, 103)
        Me.txtSlsmnNo.Name = "txtSlsmnNo"
        Me.txtSlsmnNo.Size = New System.Drawing.Size(98, 29)
        Me.txtSlsmnNo.TabIndex = 3
        Me.txtSlsmnNo.Text = "15"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(883, 557)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(793, 557)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 44)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(12, 515)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(960, 39)
        Me.lblMessage.TabIndex = 30
        Me.lblMessage.Text = "..."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDACConnect
        '
        Me.chkDACConnect.AutoSize = True
        Me.chkDACConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDACConnect.Location = New System.Drawing.Point(235, 73)
        Me.chkDACConnect.Name = "chkDACConnect"
        Me.chkDACConnect.Size = New System.Drawing.Size(126, 24)
        Me.chkDACConnect.TabIndex = 22
        Me.chkDACConnect.Text = "DAC Connect"
        Me.chkDACConnect.UseVisualStyleBackColor = True
        '
        'chkCompanyWeb
        '
        Me.chkCompanyWeb.AutoSize = True
        Me.chkCompanyWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompanyWeb.Location = New System.Drawing.Point(235, 130)
        Me.chkCompanyWeb.Name = "chkCompanyWeb"
        Me.chkCompanyWeb.Size = New System.Drawing.Size(132, 24)
        Me.chkCompanyWeb.TabIndex = 23
        Me.chkCompanyWeb.Text = "Company Web"
        Me.chkCompanyWeb.UseVisualStyleBackColor = True
        '
        'chkScreenRotate
        '
        Me.chkScreenRotate.AutoSize = True
        Me.chkScreenRotate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScreenRotate.Location = New System.Drawing.Point(613, 242)
        Me.chkScreenRotate.Name = "chkScreenRotate"
        Me.chkScreenRotate.Size = New System.Drawing.Size(185, 24)
        Me.chkScreenRotate.TabIndex = 20
        Me.chkScreenRotate.Text = "Allow Screen Rotation"
        Me.chkScreenRotate.UseVisualStyleBackColor = True
        '
        'frmLANTAZOMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 609)
        Me.Controls.Add(Me.grpMode)
        Me.Controls.Add(Me.grpUnits)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.grpLabelPrinting)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.grpRestrict)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLANTAZOMode"
        Me.Text = "DAC Express- Mode Settings"
        Me.grpLabelPrinting.ResumeLayout(False)
        Me.grpLabelPrinting.PerformLayout()
        Me.grpRestrict.ResumeLayout(False)
        Me.grpRestrict.PerformLayout()
        Me.grpUnits.ResumeLayout(False)
        Me.grpUnits.PerformLayout()
        Me.grpMode.ResumeLayout(False)
        Me.grpMode.PerformLayout()
        CType(Me.nudSeq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpLabelPrinting As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllowAutoLabels As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersions As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSheets As System.Windows.Forms.TextBox
    Friend WithEvents chkDOReporting As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkLabelPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents grpRestrict As System.Windows.Forms.GroupBox
    Friend WithEvents lbxWarehouses As System.Windows.Forms.ListBox
    Friend WithEvents lbxCreditReasons As System.Windows.Forms.ListBox
    Friend WithEvents chkDefaultCreditToUM1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoUpdateFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkClearScanner As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultipleWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowRetailInv As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkAllowPO As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowPrebooks As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowLabels As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowedCR As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowPriceChg As System.Windows.Forms.CheckBox
    Friend WithEvents grpUnits As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkUnit1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnit4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnit2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnit3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents chkClearExisting As System.Windows.Forms.CheckBox
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents nudSeq As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDevice As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCustNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblSlsmnNo As System.Windows.Forms.Label
    Friend WithEvents txtSlsmnNo As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents chkCompanyWeb As System.Windows.Forms.CheckBox
    Friend WithEvents chkDACConnect As System.Windows.Forms.CheckBox
    Friend WithEvents chkScreenRotate As System.Windows.Forms.CheckBox
End Class
