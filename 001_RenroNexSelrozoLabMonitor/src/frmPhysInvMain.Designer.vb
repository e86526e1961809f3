<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhysInvMain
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
        Me.components = New System.ComponentModel.Container()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPhysInvMain))
        Me.lblCoreStatus = New System.Windows.Forms.Label()
        Me.lblMainTitle = New System.Windows.Forms.Label()
        Me.lblSubMain = New System.Windows.Forms.Label()
        Me.lblChemArea = New System.Windows.Forms.Label()
        Me.gcPhysInvMaster = New DevExpress.XtraGrid.GridControl()
        Me.DsAssetsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsAssets = New RenroNex.Selrozo.LabMonitor.dsAssets()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPHedit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnPIEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colInventoryId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInventoryDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInventoriedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFacility = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFacilityName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChemArea = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChemAreaName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhysInvStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateDownLoad = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDateUpLoad = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNewInventory = New System.Windows.Forms.Button()
        Me.btnUploadPhysInv = New System.Windows.Forms.Button()
        Me.btnCancelPI = New System.Windows.Forms.Button()
        CType(Me.gcPhysInvMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsAssetsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPIEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCoreStatus
        '
        Me.lblCoreStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCoreStatus.BackColor = System.Drawing.Color.Red
        Me.lblCoreStatus.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoreStatus.Location = New System.Drawing.Point(2, 699)
        Me.lblCoreStatus.Name = "lblCoreStatus"
        Me.lblCoreStatus.Size = New System.Drawing.Size(138, 50)
        Me.lblCoreStatus.TabIndex = 93
        Me.lblCoreStatus.Tag = "0"
        Me.lblCoreStatus.Text = "Not Connected"
        Me.lblCoreStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMainTitle
        '
        Me.lblMainTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMainTitle.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainTitle.Location = New System.Drawing.Point(182, 9)
        Me.lblMainTitle.Name = "lblMainTitle"
        Me.lblMainTitle.Size = New System.Drawing.Size(714, 56)
        Me.lblMainTitle.TabIndex = 94
        Me.lblMainTitle.Text = "RenroNex"
        Me.lblMainTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubMain
        '
        Me.lblSubMain.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMain.Location = New System.Drawing.Point(182, 64)
        Me.lblSubMain.Name = "lblSubMain"
        Me.lblSubMain.Size = New System.Drawing.Size(714, 46)
        Me.lblSubMain.TabIndex = 95
        Me.lblSubMain.Text = "Lab Assistant"
        Me.lblSubMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChemArea
        '
        Me.lblChemArea.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemArea.Location = New System.Drawing.Point(176, 101)
        Me.lblChemArea.Name = "lblChemArea"
        Me.lblChemArea.Size = New System.Drawing.Size(720, 37)
        Me.lblChemArea.TabIndex = 109
        Me.lblChemArea.Text = "Chemical Area"
        Me.lblChemArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gcPhysInvMaster
        '
        Me.gcPhysInvMaster.DataMember = "DsAssets"
        Me.gcPhysInvMaster.DataSource = Me.DsAssetsBindingSource
        Me.gcPhysInvMaster.Location = New System.Drawing.Point(6, 246)
        Me.gcPhysInvMaster.MainView = Me.GridView1
        Me.gcPhysInvMaster.Name = "gcPhysInvMaster"
        Me.gcPhysInvMaster.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnPIEdit})
        Me.gcPhysInvMaster.Size = New System.Drawing.Size(1112, 435)
        Me.gcPhysInvMaster.TabIndex = 110
        Me.gcPhysInvMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPHedit, Me.colInventoryId, Me.colInventoryDate, Me.colInventoriedBy, Me.colFacility, Me.colFacilityName, Me.colChemArea, Me.colChemAreaName, Me.colPhysInvStatus, Me.colDateDownLoad, Me.colDateUpLoad})
        Me.GridView1.GridControl = Me.gcPhysInvMaster
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        '
        'colPHedit
        '
        Me.colPHedit.ColumnEdit = Me.btnPIEdit
        Me.colPHedit.MaxWidth = 75
        Me.colPHedit.Name = "colPHedit"
        Me.colPHedit.Visible = True
        Me.colPHedit.VisibleIndex = 0
        Me.colPHedit.Width = 72
        '
        'btnPIEdit
        '
        Me.btnPIEdit.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.EditTableHS
        Me.btnPIEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, True, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.btnPIEdit.Name = "btnPIEdit"
        Me.btnPIEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colInventoryId
        '
        Me.colInventoryId.FieldName = "InventoryId"
        Me.colInventoryId.Name = "colInventoryId"
        Me.colInventoryId.Visible = True
        Me.colInventoryId.VisibleIndex = 1
        Me.colInventoryId.Width = 135
        '
        'colInventoryDate
        '
        Me.colInventoryDate.DisplayFormat.FormatString = "d"
        Me.colInventoryDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colInventoryDate.FieldName = "InventoryDate"
        Me.colInventoryDate.Name = "colInventoryDate"
        Me.colInventoryDate.Visible = True
        Me.colInventoryDate.VisibleIndex = 2
        Me.colInventoryDate.Width = 135
        '
        'colInventoriedBy
        '
        Me.colInventoriedBy.FieldName = "InventoriedBy"
        Me.colInventoriedBy.Name = "colInventoriedBy"
        Me.colInventoriedBy.Width = 135
        '
        'colFacility
        '
        Me.colFacility.FieldName = "Facility"
        Me.colFacility.Name = "colFacility"
        '
        'colFacilityName
        '
        Me.colFacilityName.FieldName = "FacilityName"
        Me.colFacilityName.Name = "colFacilityName"
        Me.colFacilityName.Visible = True
        Me.colFacilityName.VisibleIndex = 3
        Me.colFacilityName.Width = 135
        '
        'colChemArea
        '
        Me.colChemArea.FieldName = "ChemArea"
        Me.colChemArea.Name = "colChemArea"
        '
        'colChemAreaName
        '
        Me.colChemAreaName.FieldName = "ChemAreaName"
        Me.colChemAreaName.Name = "colChemAreaName"
        Me.colChemAreaName.Visible = True
        Me.colChemAreaName.VisibleIndex = 4
        Me.colChemAreaName.Width = 135
        '
        'colPhysInvStatus
        '
        Me.colPhysInvStatus.FieldName = "PhysInvStatus"
        Me.colPhysInvStatus.Name = "colPhysInvStatus"
        Me.colPhysInvStatus.Visible = True
        Me.colPhysInvStatus.VisibleIndex = 5
        Me.colPhysInvStatus.Width = 135
        '
        'colDateDownLoad
        '
        Me.colDateDownLoad.FieldName = "DateDownLoad"
        Me.colDateDownLoad.Name = "colDateDownLoad"
        '
        'colDateUpLoad
        '
        Me.colDateUpLoad.DisplayFormat.FormatString = "G"
        Me.colDateUpLoad.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDateUpLoad.FieldName = "DateUpLoad"
        Me.colDateUpLoad.Name = "colDateUpLoad"
        Me.colDateUpLoad.Visible = True
        Me.colDateUpLoad.VisibleIndex = 6
        Me.colDateUpLoad.Width = 205
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(988, 687)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 55)
        Me.btnCancel.TabIndex = 113
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNewInventory
        '
        Me.btnNewInventory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewInventory.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewInventory.Location = New System.Drawing.Point(21, 146)
        Me.btnNewInventory.Name = "btnNewInventory"
        Me.btnNewInventory.Size = New System.Drawing.Size(169, 61)
        Me.btnNewInventory.TabIndex = 114
        Me.btnNewInventory.Text = "New Inventory"
        Me.btnNewInventory.UseVisualStyleBackColor = True
        '
        'btnUploadPhysInv
        '
        Me.btnUploadPhysInv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUploadPhysInv.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUploadPhysInv.Location = New System.Drawing.Point(275, 146)
        Me.btnUploadPhysInv.Name = "btnUploadPhysInv"
        Me.btnUploadPhysInv.Size = New System.Drawing.Size(178, 61)
        Me.btnUploadPhysInv.TabIndex = 115
        Me.btnUploadPhysInv.Text = "Upload Inventory"
        Me.btnUploadPhysInv.UseVisualStyleBackColor = True
        '
        'btnCancelPI
        '
        Me.btnCancelPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelPI.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelPI.Location = New System.Drawing.Point(530, 146)
        Me.btnCancelPI.Name = "btnCancelPI"
        Me.btnCancelPI.Size = New System.Drawing.Size(178, 61)
        Me.btnCancelPI.TabIndex = 116
        Me.btnCancelPI.Text = "Cancel Inventory"
        Me.btnCancelPI.UseVisualStyleBackColor = True
        '
        'frmPhysInvMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1130, 749)
        Me.Controls.Add(Me.btnCancelPI)
        Me.Controls.Add(Me.btnUploadPhysInv)
        Me.Controls.Add(Me.btnNewInventory)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gcPhysInvMaster)
        Me.Controls.Add(Me.lblChemArea)
        Me.Controls.Add(Me.lblSubMain)
        Me.Controls.Add(Me.lblMainTitle)
        Me.Controls.Add(Me.lblCoreStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPhysInvMain"
        Me.Text = "frmPhysInvMain"
        CType(Me.gcPhysInvMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsAssetsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsAssets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPIEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCoreStatus As System.Windows.Forms.Label
    Friend WithEvents lblMainTitle As System.Windows.Forms.Label
    Friend WithEvents lblSubMain As System.Windows.Forms.Label
    Friend WithEvents lblChemArea As System.Windows.Forms.Label
    Friend WithEvents gcPhysInvMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DsAssetsBindingSource As BindingSource
    Friend WithEvents DsAssets As dsAssets
    Friend WithEvents colInventoryId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInventoryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInventoriedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFacility As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFacilityName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChemArea As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChemAreaName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhysInvStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDownLoad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateUpLoad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnNewInventory As Button
    Friend WithEvents btnUploadPhysInv As Button
    Friend WithEvents colPHedit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPIEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnCancelPI As Button
End Class
