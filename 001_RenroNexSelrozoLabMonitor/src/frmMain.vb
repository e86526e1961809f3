' Holds the state of a Windows Forms main window that works with an RFID reader, RFID tag data,
' chemical records and asset data. Reader connection flags sit beside the most recent tag reads,
' each kept both as a LabTrk128 value and as a separate EPC string. Mode fields track the current
' and earlier run modes, public fields keep a core client with its connection and authentication
' results, and typed dataset rows hold asset and chemical-area records for the controls declared
' at the end.
Imports RenroNex.Selrozo.TagStructure
Imports RenleTro
Imports RenleTro.FTDI
Imports RenleTro.Selrozo.Core
Imports RenleTro.Selrozo.Core.JsonData
Imports RenleTro.RFID
Imports RenleTro.RFID.ThingMagic
Imports System.ComponentModel
Imports System.Threading
Imports System.Text
Imports DevExpress.XtraEditors.ButtonsLoadingPanel
Imports System.Data.SQLite
Imports DevExpress.XtraEditors.LookAndFeel.InternalThemedStorage
Imports Westwind.Utilities


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The reader object is stored apart from its port, serial, init flag, connected flag and
    ''' state, so these fields have to be set in step with it.
    ''' </summary>
    Private mRFID As MXeControl
    Private mRFID_Port As String
    Private mRFID_isInit As Boolean
    Private mRFID_Serial As String
    ''' <summary>
    ''' Typed with CtrlState, an enum nested in MXeControl, so its values come from the reader
    ''' class.
    ''' </summary>
    Private mRFID_State As MXeControl.CtrlState
    Private mRFID_Connected As Boolean
    Private mEncoding As System.Text.Encoding

    Public DfltDte As Date
    ''' <summary>
    ''' Each LabTrk128 field has a matching String field ending in EPC, and the two are separate
    ''' values.
    ''' </summary>
    Private lastRead As LabTrk128
    Private lastReadEPC As String
    Private lastReadTagData As LabTrk128
    Private lastReadTagDataEPC As String
    Private location_scan As LabTrk128
    Private location_scanEPC As String
    Private tmpTag As LabTrk128
    Private tmpTagEPC As String
    Private tmpValue As String

    ''' <summary>
    ''' previousMode and tmpMode use the same RunModes type as currentMode, so a mode can be stored
    ''' and copied back unchanged.
    ''' </summary>
    Private currentMode As RunModes
    Private previousMode As RunModes
    Private tmpMode As RunModes

    ''' <summary>
    ''' The UI suffix makes this hex literal a UInteger, matching the constant's declared type.
    ''' </summary>
    Public Const M6e_DevKit_PID As UInteger = &H4036001UI


    ''' <summary>
    ''' These core fields are Public, so code outside the form can read and change the client, its
    ''' flags and its auth response.
    ''' </summary>
    Public mCoreCtrl As CoreClientControl
    Public mCoreConnected As Boolean
    Public mCoreAuthenticated As Boolean
    Public mCoreDataReceived As Boolean
    Public mCoreAuthResponse As CoreAuthResponse
    ''' <summary>
    ''' Assets go to a private List(Of AssetMaster), while ds_Assets is a public typed dataset.
    ''' </summary>
    Private CoreAssets As List(Of AssetMaster)
    Public ds_Assets As dsAssets

    Private mChemicalData As SpheraChemical
    ''' <summary>
    ''' These rows are typed to tables of dsAssets, so each one belongs to a single table of that
    ''' dataset.
    ''' </summary>
    Private mDBRow As dsAssets.AssetMasterRow
    Private PnlDBRow As dsAssets.tblChemAreaRow

    Private lastScan As String

    ''' <summary>
    ''' This field is separate from the public DfltDte; each starts at the Date default value until
    ''' it is assigned.
    ''' </summary>
    Protected DefaultDate As Date
    Private lastMsg As String

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the controls are WithEvents, assigning a new object to one of them moves its
    ''' Handles-bound event handlers to that object.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSpheraId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCAS As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtApprovedUse As System.Windows.Forms.TextBox
    Friend WithEvents cboUOM As System.Windows.Forms.ComboBox
    Friend WithEvents chkSelrozoImport As System.Windows.Forms.CheckBox
    Friend WithEvents imlBool As System.Windows.Forms.ImageList
    Friend WithEvents txtRFID_EPC As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSearchSphera As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnKillTag As System.Windows.Forms.Button
    Friend WithEvents btnReadTag2 As System.Windows.Forms.Button
    Friend WithEvents lblChemArea As System.Windows.Forms.Label
    Friend WithEvents btnTransferChem As System.Windows.Forms.Button
    Friend WithEvents btnSplInst As System.Windows.Forms.Button
    Friend WithEvents pnlSpl_Inst As System.Windows.Forms.Panel
    Friend WithEvents btnSpl_InstOK As System.Windows.Forms.Button
    Friend WithEvents txtSpl_Inst As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPnlOK As System.Windows.Forms.Button
    Friend WithEvents colEdit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pnlNewChemArea As System.Windows.Forms.Panel
    Friend WithEvents btnAssgnNewChemAreaOK As System.Windows.Forms.Button
    Friend WithEvents gcChemAreas As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAsgnChemAreaExit As System.Windows.Forms.Button
    ''' <summary>
    ''' TblChemAreaBindingSource and TblChemAreaBindingSource1 are two separate binding sources.
    ''' </summary>
    Friend WithEvents TblChemAreaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colChemAreaId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChemAreaName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TblChemAreaBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents TblUOMBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtRFIDTagData As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnReport As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents mnuSep2 As ToolStripSeparator
    Friend WithEvents mnuReports As ToolStripMenuItem
    Friend WithEvents mnuRptInventory As ToolStripMenuItem
    Friend WithEvents mnuRptActivity As ToolStripMenuItem
    Friend WithEvents pnlActivityRpt As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents dtpEndDte As DateTimePicker
    Friend WithEvents dtpStartDte As DateTimePicker
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents btnExitActvRpt As Button
    Friend WithEvents btnGenRpt As Button
    Friend WithEvents mnuPhysicalInventory As ToolStripMenuItem
    Friend WithEvents mnuRptActivityFacility As ToolStripMenuItem
    Friend WithEvents tbcMain As DevExpress.XtraTab.XtraTabControl


End Class
