Namespace App3
Partial Class BSForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.systemSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changePasswordMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.databaseMaintenanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.customerSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.supplierSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.productInfoSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.printTemplateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.storeInfoSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.purchaseManagementMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newPurchaseOrderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.confirmPurchaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newReturnOrderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.confirmReturnMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.purchaseOrderQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.returnOrderQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.salesManagementMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.retailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.retailRecordsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newWholesaleOrderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.confirmWholesaleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wholesaleOrderQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.inventoryManagementMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.inventoryQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.productLossMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.productGainMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lossQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gainQueryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dataStatisticsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.salesStatisticsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.purchaseStatisticsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.returnStatisticsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wholesaleStatisticsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.aboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.renewalMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.upgradeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolbarButton1 = New System.Windows.Forms.ToolStripButton()
        Me.toolbarSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolbarButton2 = New System.Windows.Forms.ToolStripButton()
        Me.toolbarSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolbarButton3 = New System.Windows.Forms.ToolStripButton()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.naviBar1 = New BS.NavigationBar.NaviBar(Me._components)
        Me.naviBand1 = New BS.NavigationBar.NaviBand(Me._components)
        Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.imageButton1 = New ImageButtons.ImageButton()
        Me.imageButton2 = New ImageButtons.ImageButton()
        Me.imageButton3 = New ImageButtons.ImageButton()
        Me.imageButton4 = New ImageButtons.ImageButton()
        Me.refreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.statusWorker = New System.ComponentModel.BackgroundWorker()
        Me.autoTimer = New System.Windows.Forms.Timer(Me._components)
        Me.worker = New System.ComponentModel.BackgroundWorker()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.tabControl1 = New TabControls.CustomTabControl()
        Me.splitter = New LayoutHosts.Splitter3D()
        Me.menuStrip1.SuspendLayout()
        Me.toolStrip1.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        CType(Me.naviBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.naviBar1.SuspendLayout()
        Me.naviBand1.ClientArea.SuspendLayout()
        Me.naviBand1.SuspendLayout()
        Me.flowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.systemSettingsMenuItem, Me.purchaseManagementMenuItem, Me.salesManagementMenuItem, Me.inventoryManagementMenuItem, Me.dataStatisticsMenuItem, Me.helpMenuItem})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = Resources2.ResourceStrings.ahak(4006)
        Me.menuStrip1.Size = New System.Drawing.Size(1084, 25)
        Me.menuStrip1.TabIndex = 0
        Me.menuStrip1.Text = Resources2.ResourceStrings.ahak(4006)
        '
        'systemSettingsMenuItem
        '
        Me.systemSettingsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.changePasswordMenuItem, Me.databaseMaintenanceMenuItem, Me.customerSettingsMenuItem, Me.supplierSettingsMenuItem, Me.productInfoSettingsMenuItem, Me.printTemplateMenuItem, Me.storeInfoSettingsMenuItem})
        Me.systemSettingsMenuItem.Name = Resources2.ResourceStrings.ahak(4030)
        Me.systemSettingsMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.systemSettingsMenuItem.Text = Resources2.ResourceStrings.ahak(4076)
        '
        'changePasswordMenuItem
        '
        Me.changePasswordMenuItem.Name = Resources2.ResourceStrings.ahak(4096)
        Me.changePasswordMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.changePasswordMenuItem.Text = Resources2.ResourceStrings.ahak(4142)
        '
        'databaseMaintenanceMenuItem
        '
        Me.databaseMaintenanceMenuItem.Name = Resources2.ResourceStrings.ahak(4154)
        Me.databaseMaintenanceMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.databaseMaintenanceMenuItem.Text = Resources2.ResourceStrings.ahak(4202)
        '
        'customerSettingsMenuItem
        '
        Me.customerSettingsMenuItem.Name = Resources2.ResourceStrings.ahak(4216)
        Me.customerSettingsMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.customerSettingsMenuItem.Text = Resources2.ResourceStrings.ahak(4262)
        '
        'supplierSettingsMenuItem
        '
        Me.supplierSettingsMenuItem.Name = Resources2.ResourceStrings.ahak(4274)
        Me.supplierSettingsMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.supplierSettingsMenuItem.Text = Resources2.ResourceStrings.ahak(4322)
        '
        'productInfoSettingsMenuItem
        '
        Me.productInfoSettingsMenuItem.Name = Resources2.ResourceStrings.ahak(4336)
        Me.productInfoSettingsMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.productInfoSettingsMenuItem.Text = Resources2.ResourceStrings.ahak(4386)
        '
        'printTemplateMenuItem
        '
        Me.printTemplateMenuItem.Name = Resources2.ResourceStrings.ahak(4402)
        Me.printTemplateMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.printTemplateMenuItem.Text = Resources2.ResourceStrings.ahak(4448)
        '
        'storeInfoSettingsMenuItem
        '
        Me.storeInfoSettingsMenuItem.Name = Resources2.ResourceStrings.ahak(4460)
        Me.storeInfoSettingsMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.storeInfoSettingsMenuItem.Text = Resources2.ResourceStrings.ahak(4510)
        '
        'purchaseManagementMenuItem
        '
        Me.purchaseManagementMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newPurchaseOrderMenuItem, Me.confirmPurchaseMenuItem, Me.newReturnOrderMenuItem, Me.confirmReturnMenuItem, Me.purchaseOrderQueryMenuItem, Me.returnOrderQueryMenuItem})
        Me.purchaseManagementMenuItem.Name = Resources2.ResourceStrings.ahak(4526)
        Me.purchaseManagementMenuItem.Size = New System.Drawing.Size(80, 21)
        Me.purchaseManagementMenuItem.Text = Resources2.ResourceStrings.ahak(4572)
        '
        'newPurchaseOrderMenuItem
        '
        Me.newPurchaseOrderMenuItem.Name = Resources2.ResourceStrings.ahak(4592)
        Me.newPurchaseOrderMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.newPurchaseOrderMenuItem.Text = Resources2.ResourceStrings.ahak(4640)
        '
        'confirmPurchaseMenuItem
        '
        Me.confirmPurchaseMenuItem.Name = Resources2.ResourceStrings.ahak(4654)
        Me.confirmPurchaseMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.confirmPurchaseMenuItem.Text = Resources2.ResourceStrings.ahak(4700)
        '
        'newReturnOrderMenuItem
        '
        Me.newReturnOrderMenuItem.Name = Resources2.ResourceStrings.ahak(4712)
        Me.newReturnOrderMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.newReturnOrderMenuItem.Text = Resources2.ResourceStrings.ahak(4760)
        '
        'confirmReturnMenuItem
        '
        Me.confirmReturnMenuItem.Name = Resources2.ResourceStrings.ahak(4774)
        Me.confirmReturnMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.confirmReturnMenuItem.Text = Resources2.ResourceStrings.ahak(4820)
        '
        'purchaseOrderQueryMenuItem
        '
        Me.purchaseOrderQueryMenuItem.Name = Resources2.ResourceStrings.ahak(4832)
        Me.purchaseOrderQueryMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.purchaseOrderQueryMenuItem.Text = Resources2.ResourceStrings.ahak(4880)
        '
        'returnOrderQueryMenuItem
        '
        Me.returnOrderQueryMenuItem.Name = Resources2.ResourceStrings.ahak(4894)
        Me.returnOrderQueryMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.returnOrderQueryMenuItem.Text = Resources2.ResourceStrings.ahak(4942)
        '
        'salesManagementMenuItem
        '
        Me.salesManagementMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.retailMenuItem, Me.retailRecordsMenuItem, Me.newWholesaleOrderMenuItem, Me.confirmWholesaleMenuItem, Me.wholesaleOrderQueryMenuItem})
        Me.salesManagementMenuItem.Name = Resources2.ResourceStrings.ahak(4956)
        Me.salesManagementMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.salesManagementMenuItem.Text = Resources2.ResourceStrings.ahak(5002)
        '
        'retailMenuItem
        '
        Me.retailMenuItem.Name = Resources2.ResourceStrings.ahak(5022)
        Me.retailMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.retailMenuItem.Text = Resources2.ResourceStrings.ahak(2810)
        '
        'retailRecordsMenuItem
        '
        Me.retailRecordsMenuItem.Name = Resources2.ResourceStrings.ahak(5064)
        Me.retailRecordsMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.retailRecordsMenuItem.Text = Resources2.ResourceStrings.ahak(5110)
        '
        'newWholesaleOrderMenuItem
        '
        Me.newWholesaleOrderMenuItem.Name = Resources2.ResourceStrings.ahak(5122)
        Me.newWholesaleOrderMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.newWholesaleOrderMenuItem.Text = Resources2.ResourceStrings.ahak(5170)
        '
        'confirmWholesaleMenuItem
        '
        Me.confirmWholesaleMenuItem.Name = Resources2.ResourceStrings.ahak(5184)
        Me.confirmWholesaleMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.confirmWholesaleMenuItem.Text = Resources2.ResourceStrings.ahak(5232)
        '
        'wholesaleOrderQueryMenuItem
        '
        Me.wholesaleOrderQueryMenuItem.Name = Resources2.ResourceStrings.ahak(5246)
        Me.wholesaleOrderQueryMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.wholesaleOrderQueryMenuItem.Text = Resources2.ResourceStrings.ahak(5294)
        '
        'inventoryManagementMenuItem
        '
        Me.inventoryManagementMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.inventoryQueryMenuItem, Me.productLossMenuItem, Me.productGainMenuItem, Me.lossQueryMenuItem, Me.gainQueryMenuItem})
        Me.inventoryManagementMenuItem.Name = Resources2.ResourceStrings.ahak(5308)
        Me.inventoryManagementMenuItem.Size = New System.Drawing.Size(84, 21)
        Me.inventoryManagementMenuItem.Text = Resources2.ResourceStrings.ahak(5354)
        '
        'inventoryQueryMenuItem
        '
        Me.inventoryQueryMenuItem.Name = Resources2.ResourceStrings.ahak(5374)
        Me.inventoryQueryMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.inventoryQueryMenuItem.Text = Resources2.ResourceStrings.ahak(2696)
        '
        'productLossMenuItem
        '
        Me.productLossMenuItem.Name = Resources2.ResourceStrings.ahak(5420)
        Me.productLossMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.productLossMenuItem.Text = Resources2.ResourceStrings.ahak(2888)
        '
        'productGainMenuItem
        '
        Me.productGainMenuItem.Name = Resources2.ResourceStrings.ahak(5466)
        Me.productGainMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.productGainMenuItem.Text = Resources2.ResourceStrings.ahak(3118)
        '
        'lossQueryMenuItem
        '
        Me.lossQueryMenuItem.Name = Resources2.ResourceStrings.ahak(5512)
        Me.lossQueryMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.lossQueryMenuItem.Text = Resources2.ResourceStrings.ahak(5558)
        '
        'gainQueryMenuItem
        '
        Me.gainQueryMenuItem.Name = Resources2.ResourceStrings.ahak(5570)
        Me.gainQueryMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.gainQueryMenuItem.Text = Resources2.ResourceStrings.ahak(5616)
        '
        'dataStatisticsMenuItem
        '
        Me.dataStatisticsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.salesStatisticsMenuItem, Me.purchaseStatisticsMenuItem, Me.returnStatisticsMenuItem, Me.wholesaleStatisticsMenuItem})
        Me.dataStatisticsMenuItem.Name = Resources2.ResourceStrings.ahak(5628)
        Me.dataStatisticsMenuItem.Size = New System.Drawing.Size(83, 21)
        Me.dataStatisticsMenuItem.Text = Resources2.ResourceStrings.ahak(5674)
        '
        'salesStatisticsMenuItem
        '
        Me.salesStatisticsMenuItem.Name = Resources2.ResourceStrings.ahak(5694)
        Me.salesStatisticsMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.salesStatisticsMenuItem.Text = Resources2.ResourceStrings.ahak(5740)
        '
        'purchaseStatisticsMenuItem
        '
        Me.purchaseStatisticsMenuItem.Name = Resources2.ResourceStrings.ahak(5752)
        Me.purchaseStatisticsMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.purchaseStatisticsMenuItem.Text = Resources2.ResourceStrings.ahak(5798)
        '
        'returnStatisticsMenuItem
        '
        Me.returnStatisticsMenuItem.Name = Resources2.ResourceStrings.ahak(5810)
        Me.returnStatisticsMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.returnStatisticsMenuItem.Text = Resources2.ResourceStrings.ahak(5856)
        '
        'wholesaleStatisticsMenuItem
        '
        Me.wholesaleStatisticsMenuItem.Name = Resources2.ResourceStrings.ahak(5868)
        Me.wholesaleStatisticsMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.wholesaleStatisticsMenuItem.Text = Resources2.ResourceStrings.ahak(5914)
        '
        'helpMenuItem
        '
        Me.helpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aboutMenuItem, Me.renewalMenuItem, Me.upgradeMenuItem})
        Me.helpMenuItem.Name = Resources2.ResourceStrings.ahak(5926)
        Me.helpMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.helpMenuItem.Text = Resources2.ResourceStrings.ahak(5968)
        '
        'aboutMenuItem
        '
        Me.aboutMenuItem.Name = Resources2.ResourceStrings.ahak(5984)
        Me.aboutMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.aboutMenuItem.Text = Resources2.ResourceStrings.ahak(6026)
        '
        'renewalMenuItem
        '
        Me.renewalMenuItem.Name = Resources2.ResourceStrings.ahak(6042)
        Me.renewalMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.renewalMenuItem.Text = Resources2.ResourceStrings.ahak(6088)
        '
        'upgradeMenuItem
        '
        Me.upgradeMenuItem.Name = Resources2.ResourceStrings.ahak(6108)
        Me.upgradeMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.upgradeMenuItem.Text = Resources2.ResourceStrings.ahak(6154)
        '
        'toolStrip1
        '
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarButton1, Me.toolbarSeparator1, Me.toolbarButton2, Me.toolbarSeparator2, Me.toolbarButton3})
        Me.toolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.toolStrip1.Name = Resources2.ResourceStrings.ahak(6166)
        Me.toolStrip1.Size = New System.Drawing.Size(1084, 40)
        Me.toolStrip1.TabIndex = 1
        Me.toolStrip1.Text = Resources2.ResourceStrings.ahak(6166)
        '
        'toolbarButton1
        '
        Me.toolbarButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbarButton1.Name = Resources2.ResourceStrings.ahak(6190)
        Me.toolbarButton1.Size = New System.Drawing.Size(36, 37)
        Me.toolbarButton1.Text = Resources2.ResourceStrings.ahak(6226)
        Me.toolbarButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolbarSeparator1
        '
        Me.toolbarSeparator1.Name = Resources2.ResourceStrings.ahak(6234)
        Me.toolbarSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'toolbarButton2
        '
        Me.toolbarButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbarButton2.Name = Resources2.ResourceStrings.ahak(6276)
        Me.toolbarButton2.Size = New System.Drawing.Size(60, 37)
        Me.toolbarButton2.Text = Resources2.ResourceStrings.ahak(5798)
        Me.toolbarButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolbarSeparator2
        '
        Me.toolbarSeparator2.Name = Resources2.ResourceStrings.ahak(6312)
        Me.toolbarSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'toolbarButton3
        '
        Me.toolbarButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbarButton3.Name = Resources2.ResourceStrings.ahak(6354)
        Me.toolbarButton3.Size = New System.Drawing.Size(60, 37)
        Me.toolbarButton3.Text = Resources2.ResourceStrings.ahak(5740)
        Me.toolbarButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel1, Me.statusLabel2})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 656)
        Me.statusStrip1.Name = Resources2.ResourceStrings.ahak(6390)
        Me.statusStrip1.Size = New System.Drawing.Size(1084, 26)
        Me.statusStrip1.TabIndex = 2
        Me.statusStrip1.Text = Resources2.ResourceStrings.ahak(6390)
        '
        'statusLabel1
        '
        Me.statusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.statusLabel1.Name = Resources2.ResourceStrings.ahak(6418)
        Me.statusLabel1.Size = New System.Drawing.Size(138, 21)
        Me.statusLabel1.Text = Resources2.ResourceStrings.ahak(6464)
        Me.statusLabel1.ToolTipText = Resources2.ResourceStrings.ahak(6494)
        '
        'statusLabel2
        '
        Me.statusLabel2.Name = Resources2.ResourceStrings.ahak(6554)
        Me.statusLabel2.Size = New System.Drawing.Size(137, 21)
        Me.statusLabel2.Text = Resources2.ResourceStrings.ahak(6600)
        '
        'naviBar1
        '
        Me.naviBar1.ActiveBand = Me.naviBand1
        Me.naviBar1.Controls.Add(Me.naviBand1)
        Me.naviBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.naviBar1.LayoutStyle = CType(5, BS.NavigationBar.NaviLayoutStyle)
        Me.naviBar1.Location = New System.Drawing.Point(0, 65)
        Me.naviBar1.Name = Resources2.ResourceStrings.ahak(6630)
        Me.naviBar1.Size = New System.Drawing.Size(113, 591)
        Me.naviBar1.TabIndex = 3
        Me.naviBar1.Text = Resources2.ResourceStrings.ahak(6630)
        Me.naviBar1.VisibleLargeButtons = 1
        '
        'naviBand1
        '
        '
        'naviBand1.ClientArea
        '
        Me.naviBand1.ClientArea.Controls.Add(Me.flowLayoutPanel1)
        Me.naviBand1.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.naviBand1.ClientArea.Name = Resources2.ResourceStrings.ahak(6650)
        Me.naviBand1.ClientArea.Size = New System.Drawing.Size(111, 492)
        Me.naviBand1.ClientArea.TabIndex = 0
        Me.naviBand1.LayoutStyle = CType(5, BS.NavigationBar.NaviLayoutStyle)
        Me.naviBand1.Location = New System.Drawing.Point(1, 27)
        Me.naviBand1.Name = Resources2.ResourceStrings.ahak(6674)
        Me.naviBand1.Size = New System.Drawing.Size(111, 492)
        Me.naviBand1.TabIndex = 0
        Me.naviBand1.Text = Resources2.ResourceStrings.ahak(6696)
        '
        'flowLayoutPanel1
        '
        Me.flowLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.flowLayoutPanel1.Controls.Add(Me.imageButton1)
        Me.flowLayoutPanel1.Controls.Add(Me.imageButton2)
        Me.flowLayoutPanel1.Controls.Add(Me.imageButton3)
        Me.flowLayoutPanel1.Controls.Add(Me.imageButton4)
        Me.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.flowLayoutPanel1.Name = Resources2.ResourceStrings.ahak(6708)
        Me.flowLayoutPanel1.Padding = New System.Windows.Forms.Padding(15, 10, 0, 0)
        Me.flowLayoutPanel1.Size = New System.Drawing.Size(111, 492)
        Me.flowLayoutPanel1.TabIndex = 0
        '
        'imageButton1
        '
        Me.imageButton1.BackColor = System.Drawing.Color.Transparent
        Me.imageButton1.Draggable = False
        Me.imageButton1.Caption = Resources2.ResourceStrings.ahak(6744)
        Me.imageButton1.Opacity = 255
        Me.imageButton1.LabelColor = System.Drawing.Color.Black
        Me.imageButton1.Location = New System.Drawing.Point(18, 13)
        Me.imageButton1.Name = Resources2.ResourceStrings.ahak(6752)
        Me.imageButton1.Size = New System.Drawing.Size(80, 80)
        Me.imageButton1.TabIndex = 0
        '
        'imageButton2
        '
        Me.imageButton2.BackColor = System.Drawing.Color.Transparent
        Me.imageButton2.Draggable = False
        Me.imageButton2.Caption = Resources2.ResourceStrings.ahak(6780)
        Me.imageButton2.Opacity = 255
        Me.imageButton2.LabelColor = System.Drawing.Color.Black
        Me.imageButton2.Location = New System.Drawing.Point(18, 99)
        Me.imageButton2.Name = Resources2.ResourceStrings.ahak(6788)
        Me.imageButton2.Size = New System.Drawing.Size(80, 80)
        Me.imageButton2.TabIndex = 1
        '
        'imageButton3
        '
        Me.imageButton3.BackColor = System.Drawing.Color.Transparent
        Me.imageButton3.Draggable = False
        Me.imageButton3.Caption = Resources2.ResourceStrings.ahak(2758)
        Me.imageButton3.Opacity = 255
        Me.imageButton3.LabelColor = System.Drawing.Color.Black
        Me.imageButton3.Location = New System.Drawing.Point(18, 185)
        Me.imageButton3.Name = Resources2.ResourceStrings.ahak(6816)
        Me.imageButton3.Size = New System.Drawing.Size(80, 80)
        Me.imageButton3.TabIndex = 2
        '
        'imageButton4
        '
        Me.imageButton4.BackColor = System.Drawing.Color.Transparent
        Me.imageButton4.Draggable = False
        Me.imageButton4.Caption = Resources2.ResourceStrings.ahak(6844)
        Me.imageButton4.Opacity = 255
        Me.imageButton4.LabelColor = System.Drawing.Color.Black
        Me.imageButton4.Location = New System.Drawing.Point(18, 271)
        Me.imageButton4.Name = Resources2.ResourceStrings.ahak(6852)
        Me.imageButton4.Size = New System.Drawing.Size(80, 80)
        Me.imageButton4.TabIndex = 3
        '
        'refreshTimer
        '
        Me.refreshTimer.Interval = 1000
        '
        'autoTimer
        '
        Me.autoTimer.Interval = 10000
        '
        'tabControl1
        '
        Me.tabControl1.BackColor = System.Drawing.Color.Transparent
        Me.tabControl1.BackHighColor = System.Drawing.Color.Transparent
        Me.tabControl1.BackLowColor = System.Drawing.Color.White
        Me.tabControl1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tabControl1.BorderColorDisabled = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.tabControl1.CloseButtonVisible = True
        Me.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl1.DropButtonVisible = False
        Me.tabControl1.FontBoldOnSelect = False
        Me.tabControl1.Location = New System.Drawing.Point(117, 65)
        Me.tabControl1.MenuRenderer = Nothing
        Me.tabControl1.Name = Resources2.ResourceStrings.ahak(6880)
        Me.tabControl1.Size = New System.Drawing.Size(967, 591)
        Me.tabControl1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.tabControl1.TabBackHighColor = System.Drawing.Color.White
        Me.tabControl1.TabBackHighColorDisabled = System.Drawing.Color.White
        Me.tabControl1.TabBackLowColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.tabControl1.TabBackLowColorDisabled = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tabControl1.TabBorderEnhanced = True
        Me.tabControl1.TabCloseButtonImage = Nothing
        Me.tabControl1.TabCloseButtonImageDisabled = Nothing
        Me.tabControl1.TabCloseButtonImageHot = Nothing
        Me.tabControl1.TabCloseButtonSize = New System.Drawing.Size(14, 14)
        Me.tabControl1.TabCloseButtonVisible = False
        Me.tabControl1.TabGlassGradient = True
        Me.tabControl1.TabHeight = 25
        Me.tabControl1.TabIconSize = New System.Drawing.Size(0, 0)
        Me.tabControl1.TabIndex = 8
        Me.tabControl1.TabTop = 1
        Me.tabControl1.TabMinimumWidth = 80
        Me.tabControl1.TabOffset = -8
        Me.tabControl1.TabPadLeft = 20
        Me.tabControl1.TabPadRight = 1
        Me.tabControl1.TopSeparator = False
        '
        'splitter
        '
        Me.splitter.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.splitter.Location = New System.Drawing.Point(113, 65)
        Me.splitter.Name = Resources2.ResourceStrings.ahak(6906)
        Me.splitter.Size = New System.Drawing.Size(4, 591)
        Me.splitter.BorderColor = System.Drawing.Color.Transparent
        Me.splitter.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.splitter.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.splitter.GradientAngle = 90.0!
        Me.splitter.TabIndex = 4
        Me.splitter.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 682)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.splitter)
        Me.Controls.Add(Me.naviBar1)
        Me.Controls.Add(Me.statusStrip1)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.menuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.menuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = Resources2.ResourceStrings.ahak(6956)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Resources2.ResourceStrings.ahak(2428)
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        CType(Me.naviBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.naviBar1.ResumeLayout(False)
        Me.naviBand1.ClientArea.ResumeLayout(False)
        Me.naviBand1.ResumeLayout(False)
        Me.flowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
