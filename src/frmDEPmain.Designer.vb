<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDEPmain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDEPmain))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitialSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HostConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollectionDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PassthroughToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GettingStartedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnUpdateAll = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.picPrice = New System.Windows.Forms.PictureBox()
        Me.picCust = New System.Windows.Forms.PictureBox()
        Me.picUPC = New System.Windows.Forms.PictureBox()
        Me.picItems = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnItemUpdate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblItemDate = New System.Windows.Forms.Label()
        Me.lblItemCnt = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnUPCUpdate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUPCDate = New System.Windows.Forms.Label()
        Me.lblScanCnt = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCustUpdate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCustDate = New System.Windows.Forms.Label()
        Me.lblCustCnt = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnPriceUpdate = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPriceDate = New System.Windows.Forms.Label()
        Me.lblPriceCnt = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.picCnnOffline = New System.Windows.Forms.PictureBox()
        Me.dgOrders = New System.Windows.Forms.DataGridView()
        Me.ColSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CustNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Customer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ordered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lines = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTelxon = New System.Windows.Forms.Button()
        Me.chkAutoLoad = New System.Windows.Forms.CheckBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.lblInst = New System.Windows.Forms.Label()
        Me.btnTestCnn = New System.Windows.Forms.Button()
        Me.picCnnOnline = New System.Windows.Forms.PictureBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.rtbNotes = New System.Windows.Forms.RichTextBox()
        Me.mnuOrders = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrTicker = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTickerLoad = New System.Windows.Forms.Timer(Me.components)
        Me.chkExclutaldaRia = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.picPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picCnnOffline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCnnOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.mnuOrders.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.MaintenanceToolStripMenuItem, Me.OrdersToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(11, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 37)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InitialSettingsToolStripMenuItem})
        Me.StartToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(63, 29)
        Me.StartToolStripMenuItem.Text = "&Start"
        '
        'InitialSettingsToolStripMenuItem
        '
        Me.InitialSettingsToolStripMenuItem.Name = "InitialSettingsToolStripMenuItem"
        Me.InitialSettingsToolStripMenuItem.Size = New System.Drawing.Size(203, 30)
        Me.InitialSettingsToolStripMenuItem.Text = "&Initial Settings"
        '
        'MaintenanceToolStripMenuItem
        '
        Me.MaintenanceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HostConnectToolStripMenuItem, Me.CollectionDeviceToolStripMenuItem, Me.ModeSettingsToolStripMenuItem, Me.PassthroughToolStripMenuItem})
        Me.MaintenanceToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MaintenanceToolStripMenuItem.Name = "MaintenanceToolStripMenuItem"
        Me.MaintenanceToolStripMenuItem.Size = New System.Drawing.Size(134, 29)
        Me.MaintenanceToolStripMenuItem.Text = "&Maintenance"
        '
        'HostConnectToolStripMenuItem
        '
        Me.HostConnectToolStripMenuItem.Name = "HostConnectToolStripMenuItem"
        Me.HostConnectToolStripMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.HostConnectToolStripMenuItem.Text = "&Host Connect"
        '
        'CollectionDeviceToolStripMenuItem
        '
        Me.CollectionDeviceToolStripMenuItem.Name = "CollectionDeviceToolStripMenuItem"
        Me.CollectionDeviceToolStripMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.CollectionDeviceToolStripMenuItem.Text = "&Collection Device"
        '
        'ModeSettingsToolStripMenuItem
        '
        Me.ModeSettingsToolStripMenuItem.Name = "ModeSettingsToolStripMenuItem"
        Me.ModeSettingsToolStripMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.ModeSettingsToolStripMenuItem.Text = "&Mode Settings"
        '
        'PassthroughToolStripMenuItem
        '
        Me.PassthroughToolStripMenuItem.Name = "PassthroughToolStripMenuItem"
        Me.PassthroughToolStripMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.PassthroughToolStripMenuItem.Text = "&Passthrough"
        '
        'OrdersToolStripMenuItem
        '
        Me.OrdersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewHistoryToolStripMenuItem})
        Me.OrdersToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.OrdersToolStripMenuItem.Name = "OrdersToolStripMenuItem"
        Me.OrdersToolStripMenuItem.Size = New System.Drawing.Size(81, 29)
        Me.OrdersToolStripMenuItem.Text = "&Orders"
        '
        'ViewHistoryToolStripMenuItem
        '
        Me.ViewHistoryToolStripMenuItem.Name = "ViewHistoryToolStripMenuItem"
        Me.ViewHistoryToolStripMenuItem.Size = New System.Drawing.Size(189, 30)
        Me.ViewHistoryToolStripMenuItem.Text = "&View History"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.GettingStartedToolStripMenuItem})
        Me.HelpToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(63, 29)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(229, 30)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'GettingStartedToolStripMenuItem
        '
        Me.GettingStartedToolStripMenuItem.Name = "GettingStartedToolStripMenuItem"
        Me.GettingStartedToolStripMenuItem.Size = New System.Drawing.Size(229, 30)
        Me.GettingStartedToolStripMenuItem.Text = "1-Getting Started"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1039, 142)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(521, 820)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.chkExclutaldaRia)
        Me.GroupBox2.Controls.Add(Me.btnUpdateAll)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(767, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(229, 528)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Last Update"
        '
        'btnUpdateAll
        '
        Me.btnUpdateAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateAll.Location = New System.Drawing.Point(15, 64)
        Me.btnUpdateAll.Name = "btnUpdateAll"
        Me.btnUpdateAll.Size = New System.Drawing.Size(202, 32)
        Me.btnUpdateAll.TabIndex = 24
        Me.btnUpdateAll.Text = "Update All"
        Me.btnUpdateAll.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.picPrice, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.picCust, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.picUPC, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.picItems, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 1, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(15, 103)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(202, 412)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'picPrice
        '
        Me.picPrice.Image = CType(resources.GetObject("picPrice.Image"), System.Drawing.Image)
        Me.picPrice.Location = New System.Drawing.Point(3, 312)
        Me.picPrice.Name = "picPrice"
        Me.picPrice.Size = New System.Drawing.Size(61, 54)
        Me.picPrice.TabIndex = 7
        Me.picPrice.TabStop = False
        '
        'picCust
        '
        Me.picCust.Image = CType(resources.GetObject("picCust.Image"), System.Drawing.Image)
        Me.picCust.Location = New System.Drawing.Point(3, 209)
        Me.picCust.Name = "picCust"
        Me.picCust.Size = New System.Drawing.Size(61, 54)
        Me.picCust.TabIndex = 6
        Me.picCust.TabStop = False
        '
        'picUPC
        '
        Me.picUPC.Image = CType(resources.GetObject("picUPC.Image"), System.Drawing.Image)
        Me.picUPC.Location = New System.Drawing.Point(3, 106)
        Me.picUPC.Name = "picUPC"
        Me.picUPC.Size = New System.Drawing.Size(61, 54)
        Me.picUPC.TabIndex = 5
        Me.picUPC.TabStop = False
        '
        'picItems
        '
        Me.picItems.Image = CType(resources.GetObject("picItems.Image"), System.Drawing.Image)
        Me.picItems.Location = New System.Drawing.Point(3, 3)
        Me.picItems.Name = "picItems"
        Me.picItems.Size = New System.Drawing.Size(61, 54)
        Me.picItems.TabIndex = 0
        Me.picItems.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnItemUpdate, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblItemDate, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblItemCnt, 0, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(73, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(126, 97)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'btnItemUpdate
        '
        Me.btnItemUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemUpdate.Location = New System.Drawing.Point(3, 65)
        Me.btnItemUpdate.Name = "btnItemUpdate"
        Me.btnItemUpdate.Size = New System.Drawing.Size(120, 29)
        Me.btnItemUpdate.TabIndex = 23
        Me.btnItemUpdate.Text = "Update Products"
        Me.btnItemUpdate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Products"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblItemDate
        '
        Me.lblItemDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemDate.AutoSize = True
        Me.lblItemDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDate.ForeColor = System.Drawing.Color.Red
        Me.lblItemDate.Location = New System.Drawing.Point(3, 24)
        Me.lblItemDate.Name = "lblItemDate"
        Me.lblItemDate.Size = New System.Drawing.Size(120, 19)
        Me.lblItemDate.TabIndex = 21
        Me.lblItemDate.Text = "None"
        Me.lblItemDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblItemCnt
        '
        Me.lblItemCnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemCnt.AutoSize = True
        Me.lblItemCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemCnt.ForeColor = System.Drawing.Color.Red
        Me.lblItemCnt.Location = New System.Drawing.Point(3, 43)
        Me.lblItemCnt.Name = "lblItemCnt"
        Me.lblItemCnt.Size = New System.Drawing.Size(120, 19)
        Me.lblItemCnt.TabIndex = 22
        Me.lblItemCnt.Text = "0"
        Me.lblItemCnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnUPCUpdate, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblUPCDate, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblScanCnt, 0, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(73, 106)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(126, 97)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'btnUPCUpdate
        '
        Me.btnUPCUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUPCUpdate.Location = New System.Drawing.Point(3, 65)
        Me.btnUPCUpdate.Name = "btnUPCUpdate"
        Me.btnUPCUpdate.Size = New System.Drawing.Size(120, 29)
        Me.btnUPCUpdate.TabIndex = 23
        Me.btnUPCUpdate.Text = "Update UPCs"
        Me.btnUPCUpdate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "UPCs"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUPCDate
        '
        Me.lblUPCDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUPCDate.AutoSize = True
        Me.lblUPCDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUPCDate.ForeColor = System.Drawing.Color.Red
        Me.lblUPCDate.Location = New System.Drawing.Point(3, 24)
        Me.lblUPCDate.Name = "lblUPCDate"
        Me.lblUPCDate.Size = New System.Drawing.Size(120, 19)
        Me.lblUPCDate.TabIndex = 21
        Me.lblUPCDate.Text = "None"
        Me.lblUPCDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScanCnt
        '
        Me.lblScanCnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScanCnt.AutoSize = True
        Me.lblScanCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanCnt.ForeColor = System.Drawing.Color.Red
        Me.lblScanCnt.Location = New System.Drawing.Point(3, 43)
        Me.lblScanCnt.Name = "lblScanCnt"
        Me.lblScanCnt.Size = New System.Drawing.Size(120, 19)
        Me.lblScanCnt.TabIndex = 22
        Me.lblScanCnt.Text = "0"
        Me.lblScanCnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnCustUpdate, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCustDate, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCustCnt, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(73, 209)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(126, 97)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'btnCustUpdate
        '
        Me.btnCustUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustUpdate.Location = New System.Drawing.Point(3, 65)
        Me.btnCustUpdate.Name = "btnCustUpdate"
        Me.btnCustUpdate.Size = New System.Drawing.Size(120, 29)
        Me.btnCustUpdate.TabIndex = 23
        Me.btnCustUpdate.Text = "Update Customers"
        Me.btnCustUpdate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 24)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Customers"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCustDate
        '
        Me.lblCustDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustDate.AutoSize = True
        Me.lblCustDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustDate.ForeColor = System.Drawing.Color.Red
        Me.lblCustDate.Location = New System.Drawing.Point(3, 24)
        Me.lblCustDate.Name = "lblCustDate"
        Me.lblCustDate.Size = New System.Drawing.Size(120, 19)
        Me.lblCustDate.TabIndex = 21
        Me.lblCustDate.Text = "None"
        Me.lblCustDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustCnt
        '
        Me.lblCustCnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustCnt.AutoSize = True
        Me.lblCustCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustCnt.ForeColor = System.Drawing.Color.Red
        Me.lblCustCnt.Location = New System.Drawing.Point(3, 43)
        Me.lblCustCnt.Name = "lblCustCnt"
        Me.lblCustCnt.Size = New System.Drawing.Size(120, 19)
        Me.lblCustCnt.TabIndex = 22
        Me.lblCustCnt.Text = "0"
        Me.lblCustCnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnPriceUpdate, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPriceDate, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPriceCnt, 0, 2)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(73, 312)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(126, 97)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'btnPriceUpdate
        '
        Me.btnPriceUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPriceUpdate.Location = New System.Drawing.Point(3, 65)
        Me.btnPriceUpdate.Name = "btnPriceUpdate"
        Me.btnPriceUpdate.Size = New System.Drawing.Size(120, 29)
        Me.btnPriceUpdate.TabIndex = 0
        Me.btnPriceUpdate.Text = "Update Pricing"
        Me.btnPriceUpdate.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 24)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Pricing"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPriceDate
        '
        Me.lblPriceDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriceDate.AutoSize = True
        Me.lblPriceDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceDate.ForeColor = System.Drawing.Color.Red
        Me.lblPriceDate.Location = New System.Drawing.Point(3, 24)
        Me.lblPriceDate.Name = "lblPriceDate"
        Me.lblPriceDate.Size = New System.Drawing.Size(120, 19)
        Me.lblPriceDate.TabIndex = 21
        Me.lblPriceDate.Text = "None"
        Me.lblPriceDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPriceCnt
        '
        Me.lblPriceCnt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriceCnt.AutoSize = True
        Me.lblPriceCnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceCnt.ForeColor = System.Drawing.Color.Red
        Me.lblPriceCnt.Location = New System.Drawing.Point(3, 43)
        Me.lblPriceCnt.Name = "lblPriceCnt"
        Me.lblPriceCnt.Size = New System.Drawing.Size(120, 19)
        Me.lblPriceCnt.TabIndex = 22
        Me.lblPriceCnt.Text = "0"
        Me.lblPriceCnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(738, 528)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Current Orders"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 31)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(6, 6)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(720, 488)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.picCnnOffline)
        Me.TabPage1.Controls.Add(Me.dgOrders)
        Me.TabPage1.Controls.Add(Me.btnTelxon)
        Me.TabPage1.Controls.Add(Me.chkAutoLoad)
        Me.TabPage1.Controls.Add(Me.btnEdit)
        Me.TabPage1.Controls.Add(Me.btnNew)
        Me.TabPage1.Controls.Add(Me.lblInst)
        Me.TabPage1.Controls.Add(Me.btnTestCnn)
        Me.TabPage1.Controls.Add(Me.picCnnOnline)
        Me.TabPage1.Controls.Add(Me.btnExport)
        Me.TabPage1.Location = New System.Drawing.Point(4, 35)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage1.Size = New System.Drawing.Size(712, 449)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Orders"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'picCnnOffline
        '
        Me.picCnnOffline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picCnnOffline.Image = CType(resources.GetObject("picCnnOffline.Image"), System.Drawing.Image)
        Me.picCnnOffline.Location = New System.Drawing.Point(15, 414)
        Me.picCnnOffline.Name = "picCnnOffline"
        Me.picCnnOffline.Size = New System.Drawing.Size(17, 17)
        Me.picCnnOffline.TabIndex = 34
        Me.picCnnOffline.TabStop = False
        Me.picCnnOffline.Visible = False
        '
        'dgOrders
        '
        Me.dgOrders.AllowUserToAddRows = False
        Me.dgOrders.AllowUserToDeleteRows = False
        Me.dgOrders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgOrders.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgOrders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOrders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSel, Me.CustNo, Me.Customer, Me.Order, Me.Ordered, Me.Type, Me.Lines, Me.Qty, Me.Filename})
        Me.dgOrders.Location = New System.Drawing.Point(12, 65)
        Me.dgOrders.MultiSelect = False
        Me.dgOrders.Name = "dgOrders"
        Me.dgOrders.ReadOnly = True
        Me.dgOrders.RowHeadersVisible = False
        Me.dgOrders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgOrders.Size = New System.Drawing.Size(691, 330)
        Me.dgOrders.StandardTab = True
        Me.dgOrders.TabIndex = 33
        '
        'ColSel
        '
        Me.ColSel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSel.HeaderText = "Select"
        Me.ColSel.Name = "ColSel"
        Me.ColSel.ReadOnly = True
        Me.ColSel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSel.Width = 79
        '
        'CustNo
        '
        Me.CustNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CustNo.HeaderText = "Cust#"
        Me.CustNo.Name = "CustNo"
        Me.CustNo.ReadOnly = True
        Me.CustNo.Width = 76
        '
        'Customer
        '
        Me.Customer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Customer.HeaderText = "Customer"
        Me.Customer.Name = "Customer"
        Me.Customer.ReadOnly = True
        Me.Customer.Width = 103
        '
        'Order
        '
        Me.Order.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Order.HeaderText = "Seq#"
        Me.Order.Name = "Order"
        Me.Order.ReadOnly = True
        Me.Order.Width = 72
        '
        'Ordered
        '
        Me.Ordered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "g"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Ordered.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ordered.HeaderText = "Ordered"
        Me.Ordered.Name = "Ordered"
        Me.Ordered.ReadOnly = True
        Me.Ordered.Width = 92
        '
        'Type
        '
        Me.Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        Me.Type.Width = 68
        '
        'Lines
        '
        Me.Lines.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Lines.HeaderText = "Lines"
        Me.Lines.Name = "Lines"
        Me.Lines.ReadOnly = True
        Me.Lines.Width = 72
        '
        'Qty
        '
        Me.Qty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        Me.Qty.Width = 58
        '
        'Filename
        '
        Me.Filename.HeaderText = "Filename"
        Me.Filename.Name = "Filename"
        Me.Filename.ReadOnly = True
        Me.Filename.Width = 99
        '
        'btnTelxon
        '
        Me.btnTelxon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTelxon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTelxon.Location = New System.Drawing.Point(529, 15)
        Me.btnTelxon.Name = "btnTelxon"
        Me.btnTelxon.Size = New System.Drawing.Size(84, 44)
        Me.btnTelxon.TabIndex = 32
        Me.btnTelxon.Text = "Telxon"
        Me.btnTelxon.UseVisualStyleBackColor = True
        Me.btnTelxon.Visible = False
        '
        'chkAutoLoad
        '
        Me.chkAutoLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAutoLoad.AutoSize = True
        Me.chkAutoLoad.Checked = True
        Me.chkAutoLoad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoLoad.Location = New System.Drawing.Point(253, 406)
        Me.chkAutoLoad.Name = "chkAutoLoad"
        Me.chkAutoLoad.Size = New System.Drawing.Size(173, 28)
        Me.chkAutoLoad.TabIndex = 31
        Me.chkAutoLoad.Text = "Auto-load Orders"
        Me.chkAutoLoad.UseVisualStyleBackColor = False
        Me.chkAutoLoad.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(529, 400)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(84, 44)
        Me.btnEdit.TabIndex = 28
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(619, 15)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(84, 44)
        Me.btnNew.TabIndex = 26
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'lblInst
        '
        Me.lblInst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInst.AutoEllipsis = True
        Me.lblInst.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInst.ForeColor = System.Drawing.Color.Black
        Me.lblInst.Location = New System.Drawing.Point(9, 15)
        Me.lblInst.Name = "lblInst"
        Me.lblInst.Size = New System.Drawing.Size(499, 47)
        Me.lblInst.TabIndex = 25
        Me.lblInst.Text = "..."
        '
        'btnTestCnn
        '
        Me.btnTestCnn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTestCnn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestCnn.Location = New System.Drawing.Point(49, 399)
        Me.btnTestCnn.Name = "btnTestCnn"
        Me.btnTestCnn.Size = New System.Drawing.Size(176, 44)
        Me.btnTestCnn.TabIndex = 27
        Me.btnTestCnn.Text = "&Verify Connection"
        Me.btnTestCnn.UseVisualStyleBackColor = False
        '
        'picCnnOnline
        '
        Me.picCnnOnline.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picCnnOnline.Image = CType(resources.GetObject("picCnnOnline.Image"), System.Drawing.Image)
        Me.picCnnOnline.Location = New System.Drawing.Point(15, 414)
        Me.picCnnOnline.Name = "picCnnOnline"
        Me.picCnnOnline.Size = New System.Drawing.Size(17, 17)
        Me.picCnnOnline.TabIndex = 30
        Me.picCnnOnline.TabStop = False
        Me.picCnnOnline.Visible = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(619, 400)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(84, 44)
        Me.btnExport.TabIndex = 29
        Me.btnExport.Text = "&Send"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblVersion)
        Me.TabPage2.Controls.Add(Me.btnClear)
        Me.TabPage2.Controls.Add(Me.rtbNotes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 35)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
        Me.TabPage2.Size = New System.Drawing.Size(712, 449)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Log"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(18, 24)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(82, 20)
        Me.lblVersion.TabIndex = 28
        Me.lblVersion.Text = "Version: X"
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(616, 12)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(84, 44)
        Me.btnClear.TabIndex = 27
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'rtbNotes
        '
        Me.rtbNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbNotes.Location = New System.Drawing.Point(12, 65)
        Me.rtbNotes.Margin = New System.Windows.Forms.Padding(6)
        Me.rtbNotes.Name = "rtbNotes"
        Me.rtbNotes.ReadOnly = True
        Me.rtbNotes.Size = New System.Drawing.Size(688, 493)
        Me.rtbNotes.TabIndex = 2
        Me.rtbNotes.Text = ""
        '
        'mnuOrders
        '
        Me.mnuOrders.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.mnuOrders.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.CopyToolStripMenuItem})
        Me.mnuOrders.Name = "mnuOrders"
        Me.mnuOrders.Size = New System.Drawing.Size(125, 82)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(124, 26)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(124, 26)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(124, 26)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'tmrTickerLoad
        '
        Me.tmrTickerLoad.Interval = 30
        '
        'chkExclutaldaRia
        '
        Me.chkExclutaldaRia.Checked = True
        Me.chkExclutaldaRia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExclutaldaRia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExclutaldaRia.Location = New System.Drawing.Point(15, 31)
        Me.chkExclutaldaRia.Name = "chkExclutaldaRia"
        Me.chkExclutaldaRia.Size = New System.Drawing.Size(196, 30)
        Me.chkExclutaldaRia.TabIndex = 25
        Me.chkExclutaldaRia.Text = "Exclude Pricing"
        Me.chkExclutaldaRia.UseVisualStyleBackColor = True
        '
        'frmDEPmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 609)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmDEPmain"
        Me.Text = "DAC Express with Pricing"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.picPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picCnnOffline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCnnOnline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.mnuOrders.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HostConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectionDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents rtbNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picItems As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnItemUpdate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblItemDate As System.Windows.Forms.Label
    Friend WithEvents lblItemCnt As System.Windows.Forms.Label
    Friend WithEvents picPrice As System.Windows.Forms.PictureBox
    Friend WithEvents picCust As System.Windows.Forms.PictureBox
    Friend WithEvents picUPC As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUPCUpdate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUPCDate As System.Windows.Forms.Label
    Friend WithEvents lblScanCnt As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCustUpdate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCustDate As System.Windows.Forms.Label
    Friend WithEvents lblCustCnt As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPriceUpdate As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPriceDate As System.Windows.Forms.Label
    Friend WithEvents lblPriceCnt As System.Windows.Forms.Label
    Friend WithEvents dgOrders As System.Windows.Forms.DataGridView
    Friend WithEvents btnTelxon As System.Windows.Forms.Button
    Friend WithEvents chkAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblInst As System.Windows.Forms.Label
    Friend WithEvents btnTestCnn As System.Windows.Forms.Button
    Friend WithEvents picCnnOnline As System.Windows.Forms.PictureBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents mnuOrders As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picCnnOffline As System.Windows.Forms.PictureBox
    Friend WithEvents tmrTicker As System.Windows.Forms.Timer
    Friend WithEvents tmrTickerLoad As System.Windows.Forms.Timer
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents InitialSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PassthroughToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents ColSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CustNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Customer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Order As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ordered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lines As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnUpdateAll As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GettingStartedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkExclutaldaRia As System.Windows.Forms.CheckBox
End Class
