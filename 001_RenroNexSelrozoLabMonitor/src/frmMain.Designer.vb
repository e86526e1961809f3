Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.btnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.picMELLELIO = New System.Windows.Forms.PictureBox()
        Me.picSelrozo = New System.Windows.Forms.PictureBox()
        Me.lblSubMain = New System.Windows.Forms.Label()
        Me.lblCoreStatus = New System.Windows.Forms.Label()
        Me.lblRFIDState = New System.Windows.Forms.Label()
        Me.lblRFIDConnectStatus = New System.Windows.Forms.Label()
        Me.tmrClearMsg = New System.Windows.Forms.Timer(Me.components)
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRptInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRptActivity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRptActivityFacility = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhysicalInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnReadTag1 = New System.Windows.Forms.Button()
        Me.btnCreateTag = New System.Windows.Forms.Button()
        Me.btnReVerify = New System.Windows.Forms.Button()
        Me.btnMainRefresh = New System.Windows.Forms.Button()
        Me.gcChemicals = New DevExpress.XtraGrid.GridControl()
        Me.DsAssetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsAssets = New RenroNex.Selrozo.LabMonitor.dsAssets()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colrecordId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEdit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSpheraID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMFRName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChemArea = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCASNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSelrozoImport = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRFIDEPC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRFIDTID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTagFilterValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTagType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCreateDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastSeenStation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastSeen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFacility = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRequestorId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRequestor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTagColor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVendor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVendorPart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMFRId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMFRPart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colProductCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colConsumeDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTimeStamp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastUsedByEmp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastUsedByName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExpectedReturnDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContaminated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRemarks = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField1Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField1Value = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField2Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField2Value = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnPnlOK = New System.Windows.Forms.Button()
        Me.pnlSpl_Inst = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSpl_InstOK = New System.Windows.Forms.Button()
        Me.txtSpl_Inst = New System.Windows.Forms.TextBox()
        Me.pnlNewChemArea = New System.Windows.Forms.Panel()
        Me.btnAsgnChemAreaExit = New System.Windows.Forms.Button()
        Me.gcChemAreas = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colChemAreaId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChemAreaName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnAssgnNewChemAreaOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtMfrId = New DevExpress.XtraEditors.TextEdit()
        Me.btnSplInst = New System.Windows.Forms.Button()
        Me.btnTransferChem = New System.Windows.Forms.Button()
        Me.btnKillTag = New System.Windows.Forms.Button()
        Me.btnReadTag2 = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnSearchSphera = New System.Windows.Forms.Button()
        Me.txtRFIDTagData = New System.Windows.Forms.TextBox()
        Me.txtRFID_EPC = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkSelrozoImport = New System.Windows.Forms.CheckBox()
        Me.imlBool = New System.Windows.Forms.ImageList(Me.components)
        Me.cboUOM = New System.Windows.Forms.ComboBox()
        Me.TblUOMBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCAS = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtApprovedUse = New System.Windows.Forms.TextBox()
        Me.txtChemArea = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMFRName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSpheraId = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TblChemAreaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblChemArea = New System.Windows.Forms.Label()
        Me.TblChemAreaBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnReport = New System.Windows.Forms.Button()
        Me.pnlActivityRpt = New System.Windows.Forms.Panel()
        Me.btnExitActvRpt = New System.Windows.Forms.Button()
        Me.btnGenRpt = New System.Windows.Forms.Button()
        Me.dtpEndDte = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartDte = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpChemicals = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpNewChemical = New DevExpress.XtraTab.XtraTabPage()
        Me.gbNewChemical = New System.Windows.Forms.GroupBox()
        Me.btnRmvFrmChmArea = New System.Windows.Forms.Button()
        CType(Me.btnEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMELLELIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelrozo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenu.SuspendLayout()
        CType(Me.gcChemicals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsAssetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSpl_Inst.SuspendLayout()
        Me.pnlNewChemArea.SuspendLayout()
        CType(Me.gcChemAreas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMfrId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TblUOMBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TblChemAreaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TblChemAreaBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlActivityRpt.SuspendLayout()
        CType(Me.tbcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcMain.SuspendLayout()
        Me.tbpChemicals.SuspendLayout()
        Me.tbpNewChemical.SuspendLayout()
        Me.gbNewChemical.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEdit
        '
        Me.btnEdit.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.btnEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Edit", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenu.Image = My.Resources.Resources.navigate_up
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.Location = New System.Drawing.Point(1092, 627)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnMenu.Size = New System.Drawing.Size(156, 73)
        Me.btnMenu.TabIndex = 86
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'picMELLELIO
        '
        Me.picMELLELIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMELLELIO.Image = My.Resources.Resources.Apex_Logo_11_30_17_cmyk_MASTER
        Me.picMELLELIO.InitialImage = My.Resources.Resources.Apex_Logo_11_30_17_cmyk_MASTER
        Me.picMELLELIO.Location = New System.Drawing.Point(1058, 0)
        Me.picMELLELIO.Name = "picMELLELIO"
        Me.picMELLELIO.Size = New System.Drawing.Size(190, 78)
        Me.picMELLELIO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMELLELIO.TabIndex = 87
        Me.picMELLELIO.TabStop = False
        '
        'picSelrozo
        '
        Me.picSelrozo.Image = My.Resources.Resources.d14806a2e0051756275441afe3bc6b4c
        Me.picSelrozo.Location = New System.Drawing.Point(3, 0)
        Me.picSelrozo.Name = "picSelrozo"
        Me.picSelrozo.Size = New System.Drawing.Size(122, 77)
        Me.picSelrozo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSelrozo.TabIndex = 88
        Me.picSelrozo.TabStop = False
        '
        'lblSubMain
        '
        Me.lblSubMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.lblSubMain.Location = New System.Drawing.Point(3, 0)
        Me.lblSubMain.Name = "lblSubMain"
        Me.lblSubMain.Size = New System.Drawing.Size(1245, 46)
        Me.lblSubMain.TabIndex = 89
        Me.lblSubMain.Text = "Main"
        Me.lblSubMain.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCoreStatus
        '
        Me.lblCoreStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCoreStatus.BackColor = System.Drawing.Color.Red
        Me.lblCoreStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoreStatus.Location = New System.Drawing.Point(9, 580)
        Me.lblCoreStatus.Name = "lblCoreStatus"
        Me.lblCoreStatus.Size = New System.Drawing.Size(168, 60)
        Me.lblCoreStatus.TabIndex = 92
        Me.lblCoreStatus.Tag = "Core {0}"
        Me.lblCoreStatus.Text = "API Connection Status"
        Me.lblCoreStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRFIDState
        '
        Me.lblRFIDState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRFIDState.BackColor = System.Drawing.Color.Red
        Me.lblRFIDState.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRFIDState.Location = New System.Drawing.Point(404, 580)
        Me.lblRFIDState.Name = "lblRFIDState"
        Me.lblRFIDState.Size = New System.Drawing.Size(158, 60)
        Me.lblRFIDState.TabIndex = 91
        Me.lblRFIDState.Tag = "NotCheck"
        Me.lblRFIDState.Text = "RFID Reader Status"
        Me.lblRFIDState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRFIDConnectStatus
        '
        Me.lblRFIDConnectStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRFIDConnectStatus.BackColor = System.Drawing.Color.Red
        Me.lblRFIDConnectStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRFIDConnectStatus.Location = New System.Drawing.Point(212, 580)
        Me.lblRFIDConnectStatus.Name = "lblRFIDConnectStatus"
        Me.lblRFIDConnectStatus.Size = New System.Drawing.Size(158, 60)
        Me.lblRFIDConnectStatus.TabIndex = 90
        Me.lblRFIDConnectStatus.Tag = "NotCheck"
        Me.lblRFIDConnectStatus.Text = "RFID Connect Status"
        Me.lblRFIDConnectStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrClearMsg
        '
        Me.tmrClearMsg.Interval = 7000
        '
        'cmsMenu
        '
        Me.cmsMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReports, Me.mnuPhysicalInventory, Me.mnuSep2, Me.mnuOptions, Me.mnuSep1, Me.mnuExit})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(334, 176)
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRptInventory, Me.mnuRptActivity, Me.mnuRptActivityFacility})
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Size = New System.Drawing.Size(333, 40)
        Me.mnuReports.Text = "Reports"
        '
        'mnuRptInventory
        '
        Me.mnuRptInventory.Name = "mnuRptInventory"
        Me.mnuRptInventory.Size = New System.Drawing.Size(451, 40)
        Me.mnuRptInventory.Text = "Chemical Inventory"
        '
        'mnuRptActivity
        '
        Me.mnuRptActivity.Name = "mnuRptActivity"
        Me.mnuRptActivity.Size = New System.Drawing.Size(451, 40)
        Me.mnuRptActivity.Text = "Activity Report"
        '
        'mnuRptActivityFacility
        '
        Me.mnuRptActivityFacility.Name = "mnuRptActivityFacility"
        Me.mnuRptActivityFacility.Size = New System.Drawing.Size(451, 40)
        Me.mnuRptActivityFacility.Text = "Facility Activity Report"
        '
        'mnuPhysicalInventory
        '
        Me.mnuPhysicalInventory.Name = "mnuPhysicalInventory"
        Me.mnuPhysicalInventory.Size = New System.Drawing.Size(333, 40)
        Me.mnuPhysicalInventory.Text = "Physical Inventory"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(330, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(333, 40)
        Me.mnuOptions.Text = "Clear Messages"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(330, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(333, 40)
        Me.mnuExit.Text = "Exit"
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 500
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(604, 589)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(480, 111)
        Me.lblMessage.TabIndex = 93
        Me.lblMessage.Text = "Message"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReadTag1
        '
        Me.btnReadTag1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadTag1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadTag1.Location = New System.Drawing.Point(1105, 183)
        Me.btnReadTag1.Name = "btnReadTag1"
        Me.btnReadTag1.Size = New System.Drawing.Size(131, 65)
        Me.btnReadTag1.TabIndex = 94
        Me.btnReadTag1.Text = "Read Tag"
        Me.btnReadTag1.UseVisualStyleBackColor = True
        '
        'btnCreateTag
        '
        Me.btnCreateTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreateTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateTag.Location = New System.Drawing.Point(1106, 87)
        Me.btnCreateTag.Name = "btnCreateTag"
        Me.btnCreateTag.Size = New System.Drawing.Size(130, 65)
        Me.btnCreateTag.TabIndex = 95
        Me.btnCreateTag.Text = "USER-ID"
        Me.btnCreateTag.UseVisualStyleBackColor = True
        '
        'btnReVerify
        '
        Me.btnReVerify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnReVerify.Location = New System.Drawing.Point(906, 106)
        Me.btnReVerify.Name = "btnReVerify"
        Me.btnReVerify.Size = New System.Drawing.Size(138, 31)
        Me.btnReVerify.TabIndex = 96
        Me.btnReVerify.Text = "RE-VERIFY"
        Me.btnReVerify.UseVisualStyleBackColor = True
        Me.btnReVerify.Visible = False
        '
        'btnMainRefresh
        '
        Me.btnMainRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainRefresh.Location = New System.Drawing.Point(1105, 443)
        Me.btnMainRefresh.Name = "btnMainRefresh"
        Me.btnMainRefresh.Size = New System.Drawing.Size(131, 65)
        Me.btnMainRefresh.TabIndex = 97
        Me.btnMainRefresh.Text = "Refresh"
        Me.btnMainRefresh.UseVisualStyleBackColor = True
        '
        'gcChemicals
        '
        Me.gcChemicals.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcChemicals.DataMember = "QryAssets"
        Me.gcChemicals.DataSource = Me.DsAssetsBindingSource
        Me.gcChemicals.Location = New System.Drawing.Point(0, 0)
        Me.gcChemicals.MainView = Me.GridView1
        Me.gcChemicals.Name = "gcChemicals"
        Me.gcChemicals.Size = New System.Drawing.Size(1053, 449)
        Me.gcChemicals.TabIndex = 106
        Me.gcChemicals.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'DsAssetsBindingSource
        '
        Me.DsAssetsBindingSource.DataSource = Me.DsAssets
        Me.DsAssetsBindingSource.Position = 0
        '
        'DsAssets
        '
        Me.DsAssets.DataSetName = "dsAssets"
        Me.DsAssets.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colrecordId, Me.colEdit, Me.colName, Me.colSpheraID, Me.colMFRName, Me.colChemArea, Me.colCASNumber, Me.colQuantity, Me.colUOM, Me.colSelrozoImport, Me.colRFIDEPC, Me.colRFIDTID, Me.colTagFilterValue, Me.colTagType, Me.colCreateDate, Me.colLastSeenStation, Me.colLastSeen, Me.colFacility, Me.colRequestorId, Me.colRequestor, Me.colTagColor, Me.colVendor, Me.colVendorPart, Me.colMFRId, Me.colMFRPart, Me.colProductCode, Me.colStatus, Me.colConsumeDate, Me.colTimeStamp, Me.colLastUsedByEmp, Me.colLastUsedByName, Me.colExpectedReturnDate, Me.colContaminated, Me.colRemarks, Me.colField1Name, Me.colField1Value, Me.colField2Name, Me.colField2Value})
        Me.GridView1.GridControl = Me.gcChemicals
        Me.GridView1.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.GridView1.OptionsView.ShowFooter = True
        '
        'colrecordId
        '
        Me.colrecordId.AppearanceCell.Options.UseTextOptions = True
        Me.colrecordId.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colrecordId.FieldName = "recordId"
        Me.colrecordId.Name = "colrecordId"
        '
        'colEdit
        '
        Me.colEdit.ColumnEdit = Me.btnEdit
        Me.colEdit.MaxWidth = 75
        Me.colEdit.Name = "colEdit"
        Me.colEdit.Visible = True
        Me.colEdit.VisibleIndex = 0
        Me.colEdit.Width = 72
        '
        'colName
        '
        Me.colName.FieldName = "Name"
        Me.colName.MinWidth = 40
        Me.colName.Name = "colName"
        Me.colName.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "Name", "Total Items: {0}")})
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 181
        '
        'colSpheraID
        '
        Me.colSpheraID.Caption = "SpheraID"
        Me.colSpheraID.FieldName = "SelrozoId"
        Me.colSpheraID.Name = "colSpheraID"
        Me.colSpheraID.Visible = True
        Me.colSpheraID.VisibleIndex = 2
        Me.colSpheraID.Width = 62
        '
        'colMFRName
        '
        Me.colMFRName.Caption = "MFR"
        Me.colMFRName.FieldName = "ManufacturerName"
        Me.colMFRName.Name = "colMFRName"
        Me.colMFRName.Visible = True
        Me.colMFRName.VisibleIndex = 3
        Me.colMFRName.Width = 180
        '
        'colChemArea
        '
        Me.colChemArea.Caption = "Area"
        Me.colChemArea.FieldName = "ChemicalAreaName"
        Me.colChemArea.Name = "colChemArea"
        Me.colChemArea.Visible = True
        Me.colChemArea.VisibleIndex = 4
        Me.colChemArea.Width = 70
        '
        'colCASNumber
        '
        Me.colCASNumber.Caption = "CAS #"
        Me.colCASNumber.FieldName = "CASNumber"
        Me.colCASNumber.Name = "colCASNumber"
        Me.colCASNumber.Visible = True
        Me.colCASNumber.VisibleIndex = 5
        Me.colCASNumber.Width = 76
        '
        'colQuantity
        '
        Me.colQuantity.Caption = "Quantity"
        Me.colQuantity.FieldName = "Quantity"
        Me.colQuantity.MinWidth = 30
        Me.colQuantity.Name = "colQuantity"
        Me.colQuantity.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Quantity", "Avg Qty: {0:F2}")})
        Me.colQuantity.Visible = True
        Me.colQuantity.VisibleIndex = 6
        Me.colQuantity.Width = 66
        '
        'colUOM
        '
        Me.colUOM.Caption = "UOM"
        Me.colUOM.FieldName = "UOM"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.Visible = True
        Me.colUOM.VisibleIndex = 7
        Me.colUOM.Width = 59
        '
        'colSelrozoImport
        '
        Me.colSelrozoImport.FieldName = "SelrozoImport"
        Me.colSelrozoImport.Name = "colSelrozoImport"
        Me.colSelrozoImport.Visible = True
        Me.colSelrozoImport.VisibleIndex = 8
        Me.colSelrozoImport.Width = 70
        '
        'colRFIDEPC
        '
        Me.colRFIDEPC.Caption = "Tag EPC"
        Me.colRFIDEPC.FieldName = "RFIDEPC"
        Me.colRFIDEPC.Name = "colRFIDEPC"
        Me.colRFIDEPC.Visible = True
        Me.colRFIDEPC.VisibleIndex = 9
        Me.colRFIDEPC.Width = 219
        '
        'colRFIDTID
        '
        Me.colRFIDTID.FieldName = "RFIDTid"
        Me.colRFIDTID.Name = "colRFIDTID"
        '
        'colTagFilterValue
        '
        Me.colTagFilterValue.FieldName = "TagFilterValue"
        Me.colTagFilterValue.Name = "colTagFilterValue"
        '
        'colTagType
        '
        Me.colTagType.FieldName = "TagType"
        Me.colTagType.Name = "colTagType"
        '
        'colCreateDate
        '
        Me.colCreateDate.FieldName = "CreateDate"
        Me.colCreateDate.Name = "colCreateDate"
        '
        'colLastSeenStation
        '
        Me.colLastSeenStation.FieldName = "LastSeenLocation"
        Me.colLastSeenStation.Name = "colLastSeenStation"
        '
        'colLastSeen
        '
        Me.colLastSeen.FieldName = "LastSeen"
        Me.colLastSeen.Name = "colLastSeen"
        '
        'colFacility
        '
        Me.colFacility.FieldName = "Facility"
        Me.colFacility.Name = "colFacility"
        '
        'colRequestorId
        '
        Me.colRequestorId.FieldName = "RequestorId"
        Me.colRequestorId.Name = "colRequestorId"
        '
        'colRequestor
        '
        Me.colRequestor.FieldName = "Requestor"
        Me.colRequestor.Name = "colRequestor"
        '
        'colTagColor
        '
        Me.colTagColor.FieldName = "TagColor"
        Me.colTagColor.Name = "colTagColor"
        '
        'colVendor
        '
        Me.colVendor.FieldName = "Vendor"
        Me.colVendor.Name = "colVendor"
        '
        'colVendorPart
        '
        Me.colVendorPart.FieldName = "VendorPart"
        Me.colVendorPart.Name = "colVendorPart"
        '
        'colMFRId
        '
        Me.colMFRId.FieldName = "ManufacturerId"
        Me.colMFRId.Name = "colMFRId"
        '
        'colMFRPart
        '
        Me.colMFRPart.FieldName = "ManufacturerPart"
        Me.colMFRPart.Name = "colMFRPart"
        '
        'colProductCode
        '
        Me.colProductCode.FieldName = "ProductCode"
        Me.colProductCode.Name = "colProductCode"
        '
        'colStatus
        '
        Me.colStatus.FieldName = "ConsumableStatus"
        Me.colStatus.Name = "colStatus"
        '
        'colConsumeDate
        '
        Me.colConsumeDate.FieldName = "ConsumedDate"
        Me.colConsumeDate.Name = "colConsumeDate"
        '
        'colTimeStamp
        '
        Me.colTimeStamp.FieldName = "SelrozoTimeStamp"
        Me.colTimeStamp.Name = "colTimeStamp"
        '
        'colLastUsedByEmp
        '
        Me.colLastUsedByEmp.FieldName = "LastUsedByEmployeeId"
        Me.colLastUsedByEmp.Name = "colLastUsedByEmp"
        '
        'colLastUsedByName
        '
        Me.colLastUsedByName.FieldName = "LastUsedByEmployeeName"
        Me.colLastUsedByName.Name = "colLastUsedByName"
        '
        'colExpectedReturnDate
        '
        Me.colExpectedReturnDate.FieldName = "ExpectedReturnDate"
        Me.colExpectedReturnDate.Name = "colExpectedReturnDate"
        '
        'colContaminated
        '
        Me.colContaminated.FieldName = "ContaminatedWhenIndicated"
        Me.colContaminated.Name = "colContaminated"
        '
        'colRemarks
        '
        Me.colRemarks.FieldName = "NonCompliantRemarksOnReturn"
        Me.colRemarks.Name = "colRemarks"
        '
        'colField1Name
        '
        Me.colField1Name.FieldName = "FreeTextFieldName01"
        Me.colField1Name.Name = "colField1Name"
        '
        'colField1Value
        '
        Me.colField1Value.FieldName = "FreeTextFieldValue01"
        Me.colField1Value.Name = "colField1Value"
        '
        'colField2Name
        '
        Me.colField2Name.FieldName = "FreeTextFieldName02"
        Me.colField2Name.Name = "colField2Name"
        '
        'colField2Value
        '
        Me.colField2Value.FieldName = "FreeTextFieldValue02"
        Me.colField2Value.Name = "colField2Value"
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnClear.Location = New System.Drawing.Point(907, 328)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(140, 34)
        Me.btnClear.TabIndex = 114
        Me.btnClear.Text = "CLEAR"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnPnlOK
        '
        Me.btnPnlOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnPnlOK.Location = New System.Drawing.Point(909, 365)
        Me.btnPnlOK.Name = "btnPnlOK"
        Me.btnPnlOK.Size = New System.Drawing.Size(138, 35)
        Me.btnPnlOK.TabIndex = 113
        Me.btnPnlOK.Text = "OK"
        Me.btnPnlOK.UseVisualStyleBackColor = True
        '
        'pnlSpl_Inst
        '
        Me.pnlSpl_Inst.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.pnlSpl_Inst.Controls.Add(Me.Label10)
        Me.pnlSpl_Inst.Controls.Add(Me.btnSpl_InstOK)
        Me.pnlSpl_Inst.Controls.Add(Me.txtSpl_Inst)
        Me.pnlSpl_Inst.Location = New System.Drawing.Point(268, 117)
        Me.pnlSpl_Inst.Name = "pnlSpl_Inst"
        Me.pnlSpl_Inst.Size = New System.Drawing.Size(562, 282)
        Me.pnlSpl_Inst.TabIndex = 109
        Me.pnlSpl_Inst.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(172, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(251, 31)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Special Instructions"
        '
        'btnSpl_InstOK
        '
        Me.btnSpl_InstOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSpl_InstOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpl_InstOK.Location = New System.Drawing.Point(251, 239)
        Me.btnSpl_InstOK.Name = "btnSpl_InstOK"
        Me.btnSpl_InstOK.Size = New System.Drawing.Size(82, 38)
        Me.btnSpl_InstOK.TabIndex = 97
        Me.btnSpl_InstOK.Text = "OK"
        Me.btnSpl_InstOK.UseVisualStyleBackColor = True
        '
        'txtSpl_Inst
        '
        Me.txtSpl_Inst.Location = New System.Drawing.Point(10, 49)
        Me.txtSpl_Inst.Multiline = True
        Me.txtSpl_Inst.Name = "txtSpl_Inst"
        Me.txtSpl_Inst.Size = New System.Drawing.Size(542, 186)
        Me.txtSpl_Inst.TabIndex = 0
        '
        'pnlNewChemArea
        '
        Me.pnlNewChemArea.BackColor = System.Drawing.Color.Thistle
        Me.pnlNewChemArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlNewChemArea.Controls.Add(Me.btnAsgnChemAreaExit)
        Me.pnlNewChemArea.Controls.Add(Me.gcChemAreas)
        Me.pnlNewChemArea.Controls.Add(Me.btnAssgnNewChemAreaOK)
        Me.pnlNewChemArea.Location = New System.Drawing.Point(188, 96)
        Me.pnlNewChemArea.Name = "pnlNewChemArea"
        Me.pnlNewChemArea.Size = New System.Drawing.Size(611, 351)
        Me.pnlNewChemArea.TabIndex = 114
        '
        'btnAsgnChemAreaExit
        '
        Me.btnAsgnChemAreaExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAsgnChemAreaExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsgnChemAreaExit.Location = New System.Drawing.Point(310, 277)
        Me.btnAsgnChemAreaExit.Name = "btnAsgnChemAreaExit"
        Me.btnAsgnChemAreaExit.Size = New System.Drawing.Size(171, 58)
        Me.btnAsgnChemAreaExit.TabIndex = 116
        Me.btnAsgnChemAreaExit.Text = "Cancel Selection"
        Me.btnAsgnChemAreaExit.UseVisualStyleBackColor = True
        '
        'gcChemAreas
        '
        Me.gcChemAreas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcChemAreas.DataMember = "TblChemArea"
        Me.gcChemAreas.DataSource = Me.DsAssetsBindingSource
        Me.gcChemAreas.Location = New System.Drawing.Point(19, 12)
        Me.gcChemAreas.MainView = Me.GridView2
        Me.gcChemAreas.Name = "gcChemAreas"
        Me.gcChemAreas.Size = New System.Drawing.Size(569, 249)
        Me.gcChemAreas.TabIndex = 115
        Me.gcChemAreas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.FocusedRow.BackColor = System.Drawing.Color.Plum
        Me.GridView2.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView2.Appearance.Row.BackColor = System.Drawing.Color.Plum
        Me.GridView2.Appearance.Row.Options.UseBackColor = True
        Me.GridView2.Appearance.SelectedRow.BackColor = System.Drawing.Color.Plum
        Me.GridView2.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colChemAreaId, Me.colChemAreaName})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.GridView2.GridControl = Me.gcChemAreas
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsBehavior.ReadOnly = True
        '
        'colChemAreaId
        '
        Me.colChemAreaId.Caption = "Chem Area Id"
        Me.colChemAreaId.FieldName = "ChemAreaId"
        Me.colChemAreaId.Name = "colChemAreaId"
        Me.colChemAreaId.Visible = True
        Me.colChemAreaId.VisibleIndex = 0
        Me.colChemAreaId.Width = 60
        '
        'colChemAreaName
        '
        Me.colChemAreaName.Caption = "Chem Area Name"
        Me.colChemAreaName.FieldName = "Name"
        Me.colChemAreaName.Name = "colChemAreaName"
        Me.colChemAreaName.Visible = True
        Me.colChemAreaName.VisibleIndex = 1
        Me.colChemAreaName.Width = 250
        '
        'btnAssgnNewChemAreaOK
        '
        Me.btnAssgnNewChemAreaOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssgnNewChemAreaOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssgnNewChemAreaOK.Location = New System.Drawing.Point(128, 275)
        Me.btnAssgnNewChemAreaOK.Name = "btnAssgnNewChemAreaOK"
        Me.btnAssgnNewChemAreaOK.Size = New System.Drawing.Size(166, 60)
        Me.btnAssgnNewChemAreaOK.TabIndex = 114
        Me.btnAssgnNewChemAreaOK.Text = "OK"
        Me.btnAssgnNewChemAreaOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Location = New System.Drawing.Point(908, 404)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(138, 35)
        Me.btnCancel.TabIndex = 112
        Me.btnCancel.Text = "Cancel Selection"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtMfrId
        '
        Me.txtMfrId.Location = New System.Drawing.Point(267, 112)
        Me.txtMfrId.Name = "txtMfrId"
        Me.txtMfrId.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMfrId.Properties.Appearance.Options.UseFont = True
        Me.txtMfrId.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMfrId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMfrId.Properties.ReadOnly = True
        Me.txtMfrId.Size = New System.Drawing.Size(120, 30)
        Me.txtMfrId.TabIndex = 111
        '
        'btnSplInst
        '
        Me.btnSplInst.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.btnSplInst.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btnSplInst.Location = New System.Drawing.Point(652, 15)
        Me.btnSplInst.Name = "btnSplInst"
        Me.btnSplInst.Size = New System.Drawing.Size(231, 63)
        Me.btnSplInst.TabIndex = 103
        Me.btnSplInst.Text = "Special Instructions"
        Me.btnSplInst.UseVisualStyleBackColor = False
        '
        'btnTransferChem
        '
        Me.btnTransferChem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnTransferChem.Location = New System.Drawing.Point(906, 235)
        Me.btnTransferChem.Name = "btnTransferChem"
        Me.btnTransferChem.Size = New System.Drawing.Size(138, 45)
        Me.btnTransferChem.TabIndex = 102
        Me.btnTransferChem.Text = "TRANSFER CHEM"
        Me.btnTransferChem.UseVisualStyleBackColor = True
        '
        'btnKillTag
        '
        Me.btnKillTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnKillTag.Location = New System.Drawing.Point(906, 143)
        Me.btnKillTag.Name = "btnKillTag"
        Me.btnKillTag.Size = New System.Drawing.Size(138, 32)
        Me.btnKillTag.TabIndex = 99
        Me.btnKillTag.Text = "KILL TAG"
        Me.btnKillTag.UseVisualStyleBackColor = True
        '
        'btnReadTag2
        '
        Me.btnReadTag2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnReadTag2.Location = New System.Drawing.Point(907, 284)
        Me.btnReadTag2.Name = "btnReadTag2"
        Me.btnReadTag2.Size = New System.Drawing.Size(138, 40)
        Me.btnReadTag2.TabIndex = 98
        Me.btnReadTag2.Text = "READ TAG"
        Me.btnReadTag2.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnWrite.Location = New System.Drawing.Point(906, 58)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(138, 42)
        Me.btnWrite.TabIndex = 97
        Me.btnWrite.Text = "WRITE TAG"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnSearchSphera
        '
        Me.btnSearchSphera.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSearchSphera.Location = New System.Drawing.Point(906, 6)
        Me.btnSearchSphera.Name = "btnSearchSphera"
        Me.btnSearchSphera.Size = New System.Drawing.Size(138, 46)
        Me.btnSearchSphera.TabIndex = 96
        Me.btnSearchSphera.Text = "INVENT BY SPHERA"
        Me.btnSearchSphera.UseVisualStyleBackColor = True
        '
        'txtRFIDTagData
        '
        Me.txtRFIDTagData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtRFIDTagData.Location = New System.Drawing.Point(267, 414)
        Me.txtRFIDTagData.Name = "txtRFIDTagData"
        Me.txtRFIDTagData.ReadOnly = True
        Me.txtRFIDTagData.Size = New System.Drawing.Size(532, 32)
        Me.txtRFIDTagData.TabIndex = 18
        '
        'txtRFID_EPC
        '
        Me.txtRFID_EPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtRFID_EPC.Location = New System.Drawing.Point(268, 372)
        Me.txtRFID_EPC.Name = "txtRFID_EPC"
        Me.txtRFID_EPC.ReadOnly = True
        Me.txtRFID_EPC.Size = New System.Drawing.Size(532, 32)
        Me.txtRFID_EPC.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(94, 417)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 24)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Tag Filter Value"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label9.Location = New System.Drawing.Point(100, 375)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 24)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "RFID Tag EPC:"
        '
        'chkSelrozoImport
        '
        Me.chkSelrozoImport.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSelrozoImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkSelrozoImport.ImageIndex = 1
        Me.chkSelrozoImport.ImageList = Me.imlBool
        Me.chkSelrozoImport.Location = New System.Drawing.Point(267, 306)
        Me.chkSelrozoImport.Name = "chkSelrozoImport"
        Me.chkSelrozoImport.Size = New System.Drawing.Size(156, 60)
        Me.chkSelrozoImport.TabIndex = 16
        Me.chkSelrozoImport.Text = "Import?"
        Me.chkSelrozoImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSelrozoImport.UseVisualStyleBackColor = True
        '
        'imlBool
        '
        Me.imlBool.ImageStream = CType(resources.GetObject("imlBool.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlBool.TransparentColor = System.Drawing.Color.Transparent
        Me.imlBool.Images.SetKeyName(0, "unchecked.gif")
        Me.imlBool.Images.SetKeyName(1, "checked.gif")
        '
        'cboUOM
        '
        Me.cboUOM.DataSource = Me.TblUOMBindingSource
        Me.cboUOM.DisplayMember = "Name"
        Me.cboUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cboUOM.FormattingEnabled = True
        Me.cboUOM.Location = New System.Drawing.Point(590, 258)
        Me.cboUOM.Name = "cboUOM"
        Me.cboUOM.Size = New System.Drawing.Size(160, 32)
        Me.cboUOM.TabIndex = 15
        Me.cboUOM.ValueMember = "Name"
        '
        'TblUOMBindingSource
        '
        Me.TblUOMBindingSource.DataMember = "TblUOM"
        Me.TblUOMBindingSource.DataSource = Me.DsAssetsBindingSource
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label8.Location = New System.Drawing.Point(418, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 24)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Unit of Measure:"
        '
        'txtQuantity
        '
        Me.txtQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtQuantity.Location = New System.Drawing.Point(267, 261)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(100, 32)
        Me.txtQuantity.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label7.Location = New System.Drawing.Point(156, 264)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 24)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Quantity:"
        '
        'txtCAS
        '
        Me.txtCAS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtCAS.Location = New System.Drawing.Point(267, 211)
        Me.txtCAS.Name = "txtCAS"
        Me.txtCAS.ReadOnly = True
        Me.txtCAS.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtCAS.Size = New System.Drawing.Size(532, 32)
        Me.txtCAS.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label6.Location = New System.Drawing.Point(197, 214)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "CAS:"
        '
        'txtApprovedUse
        '
        Me.txtApprovedUse.Location = New System.Drawing.Point(6, 266)
        Me.txtApprovedUse.Name = "txtApprovedUse"
        Me.txtApprovedUse.Size = New System.Drawing.Size(21, 23)
        Me.txtApprovedUse.TabIndex = 9
        Me.txtApprovedUse.Visible = False
        '
        'txtChemArea
        '
        Me.txtChemArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtChemArea.Location = New System.Drawing.Point(267, 161)
        Me.txtChemArea.Name = "txtChemArea"
        Me.txtChemArea.ReadOnly = True
        Me.txtChemArea.Size = New System.Drawing.Size(323, 32)
        Me.txtChemArea.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(105, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 24)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Chem Area:"
        '
        'txtMFRName
        '
        Me.txtMFRName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtMFRName.Location = New System.Drawing.Point(413, 112)
        Me.txtMFRName.Name = "txtMFRName"
        Me.txtMFRName.ReadOnly = True
        Me.txtMFRName.Size = New System.Drawing.Size(386, 32)
        Me.txtMFRName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(115, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Manufacturer:"
        '
        'txtSpheraId
        '
        Me.txtSpheraId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtSpheraId.Location = New System.Drawing.Point(267, 69)
        Me.txtSpheraId.Name = "txtSpheraId"
        Me.txtSpheraId.Size = New System.Drawing.Size(150, 32)
        Me.txtSpheraId.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(2, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sphera Id (Product Code):"
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtName.Location = New System.Drawing.Point(267, 22)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(323, 32)
        Me.txtName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(103, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chemical Name:"
        '
        'TblChemAreaBindingSource
        '
        Me.TblChemAreaBindingSource.DataMember = "TblChemArea"
        Me.TblChemAreaBindingSource.DataSource = Me.DsAssetsBindingSource
        '
        'lblChemArea
        '
        Me.lblChemArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.lblChemArea.Location = New System.Drawing.Point(3, 29)
        Me.lblChemArea.Name = "lblChemArea"
        Me.lblChemArea.Size = New System.Drawing.Size(1245, 51)
        Me.lblChemArea.TabIndex = 108
        Me.lblChemArea.Text = "Chemical Area Name"
        Me.lblChemArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblChemAreaBindingSource1
        '
        Me.TblChemAreaBindingSource1.DataMember = "TblChemArea"
        Me.TblChemAreaBindingSource1.DataSource = Me.DsAssetsBindingSource
        '
        'btnReport
        '
        Me.btnReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.Location = New System.Drawing.Point(1105, 395)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(131, 65)
        Me.btnReport.TabIndex = 109
        Me.btnReport.Text = "Reports"
        Me.btnReport.UseVisualStyleBackColor = True
        Me.btnReport.Visible = False
        '
        'pnlActivityRpt
        '
        Me.pnlActivityRpt.BackColor = System.Drawing.Color.Thistle
        Me.pnlActivityRpt.Controls.Add(Me.btnExitActvRpt)
        Me.pnlActivityRpt.Controls.Add(Me.btnGenRpt)
        Me.pnlActivityRpt.Controls.Add(Me.dtpEndDte)
        Me.pnlActivityRpt.Controls.Add(Me.dtpStartDte)
        Me.pnlActivityRpt.Controls.Add(Me.Label13)
        Me.pnlActivityRpt.Controls.Add(Me.Label14)
        Me.pnlActivityRpt.Controls.Add(Me.Label12)
        Me.pnlActivityRpt.Controls.Add(Me.Label11)
        Me.pnlActivityRpt.Location = New System.Drawing.Point(427, 70)
        Me.pnlActivityRpt.Name = "pnlActivityRpt"
        Me.pnlActivityRpt.Size = New System.Drawing.Size(320, 360)
        Me.pnlActivityRpt.TabIndex = 110
        '
        'btnExitActvRpt
        '
        Me.btnExitActvRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitActvRpt.Location = New System.Drawing.Point(107, 259)
        Me.btnExitActvRpt.Name = "btnExitActvRpt"
        Me.btnExitActvRpt.Size = New System.Drawing.Size(122, 56)
        Me.btnExitActvRpt.TabIndex = 11
        Me.btnExitActvRpt.Text = "Cancel Selection"
        Me.btnExitActvRpt.UseVisualStyleBackColor = True
        '
        'btnGenRpt
        '
        Me.btnGenRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenRpt.Location = New System.Drawing.Point(107, 173)
        Me.btnGenRpt.Name = "btnGenRpt"
        Me.btnGenRpt.Size = New System.Drawing.Size(122, 56)
        Me.btnGenRpt.TabIndex = 10
        Me.btnGenRpt.Text = "Generate"
        Me.btnGenRpt.UseVisualStyleBackColor = True
        '
        'dtpEndDte
        '
        Me.dtpEndDte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEndDte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDte.Location = New System.Drawing.Point(180, 106)
        Me.dtpEndDte.Name = "dtpEndDte"
        Me.dtpEndDte.Size = New System.Drawing.Size(118, 30)
        Me.dtpEndDte.TabIndex = 9
        '
        'dtpStartDte
        '
        Me.dtpStartDte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartDte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDte.Location = New System.Drawing.Point(29, 106)
        Me.dtpStartDte.Name = "dtpStartDte"
        Me.dtpStartDte.Size = New System.Drawing.Size(118, 30)
        Me.dtpStartDte.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(194, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 25)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "End Date"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(48, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 25)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Start Date"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(113, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 25)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Activity Date"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(103, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 25)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Activity Report"
        '
        'tbcMain
        '
        Me.tbcMain.Location = New System.Drawing.Point(11, 104)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.SelectedTabPage = Me.tbpChemicals
        Me.tbcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.tbcMain.Size = New System.Drawing.Size(1054, 450)
        Me.tbcMain.TabIndex = 115
        Me.tbcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpChemicals, Me.tbpNewChemical})
        '
        'tbpChemicals
        '
        Me.tbpChemicals.Controls.Add(Me.gcChemicals)
        Me.tbpChemicals.Name = "tbpChemicals"
        Me.tbpChemicals.Size = New System.Drawing.Size(1052, 448)
        '
        'tbpNewChemical
        '
        Me.tbpNewChemical.Appearance.PageClient.BackColor = System.Drawing.Color.DimGray
        Me.tbpNewChemical.Appearance.PageClient.Options.UseBackColor = True
        Me.tbpNewChemical.Controls.Add(Me.gbNewChemical)
        Me.tbpNewChemical.Controls.Add(Me.txtApprovedUse)
        Me.tbpNewChemical.Name = "tbpNewChemical"
        Me.tbpNewChemical.Size = New System.Drawing.Size(1052, 448)
        Me.tbpNewChemical.Text = "tbpNewChemical"
        '
        'gbNewChemical
        '
        Me.gbNewChemical.Controls.Add(Me.btnRmvFrmChmArea)
        Me.gbNewChemical.Controls.Add(Me.btnSearchSphera)
        Me.gbNewChemical.Controls.Add(Me.btnKillTag)
        Me.gbNewChemical.Controls.Add(Me.btnTransferChem)
        Me.gbNewChemical.Controls.Add(Me.btnReadTag2)
        Me.gbNewChemical.Controls.Add(Me.btnClear)
        Me.gbNewChemical.Controls.Add(Me.btnReVerify)
        Me.gbNewChemical.Controls.Add(Me.btnPnlOK)
        Me.gbNewChemical.Controls.Add(Me.btnWrite)
        Me.gbNewChemical.Controls.Add(Me.btnCancel)
        Me.gbNewChemical.Controls.Add(Me.pnlNewChemArea)
        Me.gbNewChemical.Controls.Add(Me.Label1)
        Me.gbNewChemical.Controls.Add(Me.txtSpheraId)
        Me.gbNewChemical.Controls.Add(Me.pnlSpl_Inst)
        Me.gbNewChemical.Controls.Add(Me.Label2)
        Me.gbNewChemical.Controls.Add(Me.txtName)
        Me.gbNewChemical.Controls.Add(Me.txtMFRName)
        Me.gbNewChemical.Controls.Add(Me.Label3)
        Me.gbNewChemical.Controls.Add(Me.btnSplInst)
        Me.gbNewChemical.Controls.Add(Me.txtMfrId)
        Me.gbNewChemical.Controls.Add(Me.txtChemArea)
        Me.gbNewChemical.Controls.Add(Me.Label4)
        Me.gbNewChemical.Controls.Add(Me.txtCAS)
        Me.gbNewChemical.Controls.Add(Me.Label6)
        Me.gbNewChemical.Controls.Add(Me.Label5)
        Me.gbNewChemical.Controls.Add(Me.Label9)
        Me.gbNewChemical.Controls.Add(Me.txtQuantity)
        Me.gbNewChemical.Controls.Add(Me.txtRFIDTagData)
        Me.gbNewChemical.Controls.Add(Me.cboUOM)
        Me.gbNewChemical.Controls.Add(Me.txtRFID_EPC)
        Me.gbNewChemical.Controls.Add(Me.Label8)
        Me.gbNewChemical.Controls.Add(Me.Label7)
        Me.gbNewChemical.Controls.Add(Me.chkSelrozoImport)
        Me.gbNewChemical.Location = New System.Drawing.Point(3, -3)
        Me.gbNewChemical.Name = "gbNewChemical"
        Me.gbNewChemical.Size = New System.Drawing.Size(1050, 452)
        Me.gbNewChemical.TabIndex = 115
        Me.gbNewChemical.TabStop = False
        '
        'btnRmvFrmChmArea
        '
        Me.btnRmvFrmChmArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnRmvFrmChmArea.Location = New System.Drawing.Point(906, 182)
        Me.btnRmvFrmChmArea.Name = "btnRmvFrmChmArea"
        Me.btnRmvFrmChmArea.Size = New System.Drawing.Size(138, 49)
        Me.btnRmvFrmChmArea.TabIndex = 115
        Me.btnRmvFrmChmArea.Text = "Remove from Current Area"
        Me.btnRmvFrmChmArea.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(1250, 707)
        Me.Controls.Add(Me.pnlActivityRpt)
        Me.Controls.Add(Me.tbcMain)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.btnMainRefresh)
        Me.Controls.Add(Me.btnCreateTag)
        Me.Controls.Add(Me.btnReadTag1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblCoreStatus)
        Me.Controls.Add(Me.lblRFIDState)
        Me.Controls.Add(Me.lblRFIDConnectStatus)
        Me.Controls.Add(Me.picSelrozo)
        Me.Controls.Add(Me.picMELLELIO)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.lblChemArea)
        Me.Controls.Add(Me.lblSubMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RenroNex - Selrozo - Main"
        CType(Me.btnEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMELLELIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelrozo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        CType(Me.gcChemicals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsAssetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsAssets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSpl_Inst.ResumeLayout(False)
        Me.pnlSpl_Inst.PerformLayout()
        Me.pnlNewChemArea.ResumeLayout(False)
        CType(Me.gcChemAreas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMfrId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TblUOMBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TblChemAreaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TblChemAreaBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlActivityRpt.ResumeLayout(False)
        Me.pnlActivityRpt.PerformLayout()
        CType(Me.tbcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcMain.ResumeLayout(False)
        Me.tbpChemicals.ResumeLayout(False)
        Me.tbpNewChemical.ResumeLayout(False)
        Me.tbpNewChemical.PerformLayout()
        Me.gbNewChemical.ResumeLayout(False)
        Me.gbNewChemical.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
