Imports System.IO
Imports RenleTro.Config
Imports RenleTro.Database
Imports RenleTro.Logger
Imports RenleTro.Threading
Imports RenleTro.Selrozo.Core
Imports RenleTro.Windows.Forms
Imports Westwind.Utilities

Imports System.Data.OleDb
Imports RenleTro.RFID.EPCglobal
Imports RenleTro.RFID.ThingMagic
Imports DevExpress.XtraReports.UI
Imports RenleTro.Menu

''' <summary>
''' Screen for the counts of the configured facility and chem area. Steps of one new count share
''' state through mInventoryId and mPhysInvMstr.
''' </summary>
Public Class frmPhysInvMain

    ''' <summary>
    ''' DfltDte fills dates that are not set yet: DateUpLoad of a new master and TimeStamp of each
    ''' new detail row.
    ''' </summary>
    Public DfltDte As Date = New Date(1901, 1, 1)
    ''' <summary>
    ''' Load reads mCoreCtrl.IsConnected, so the caller must assign mCoreCtrl before the form is
    ''' shown.
    ''' </summary>
    Public mCoreCtrl As CoreClientControl
    Public mCoreConnected As Boolean = False
    Public mCoreAuthenticated As Boolean = False
    Public mCoreDataReceived As Boolean = False
    Public mCoreAuthResponse As CoreAuthResponse = Nothing

    ''' <summary>
    ''' Set by btnNewInventory just before fillCHMDWN. Upload and cancel do not use it.
    ''' </summary>
    Dim mInventoryId As String = String.Empty
    ''' <summary>
    ''' Set only by a successful insPhysInvMstr and never cleared here, so it holds the last master
    ''' inserted while this form is open.
    ''' </summary>
    Dim mPhysInvMstr As PhysInvMaster = Nothing
    Dim mSvrDB As Server = Nothing
    Dim mDevice As Devices = Nothing

    ''' <summary>
    ''' Binds the grid to frmMain's dataset and fills it only when frmMain reports authentication.
    ''' mSvrDB and mDevice are created at the end of Load, and the button handlers use both.
    ''' </summary>
    Private Sub frmPhysInvMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblChemArea.Text = App.Configuration.ChemAreaName

        ' Set the core status display
        If mCoreCtrl.IsConnected = True Then
            lblCoreStatus.BackColor = Color.LimeGreen
            lblCoreStatus.ForeColor = Color.Black
            lblCoreStatus.Text = "Connected"
        Else
            lblCoreStatus.BackColor = Color.Red
            lblCoreStatus.ForeColor = Color.White
            lblCoreStatus.Text = "Not Connected"
        End If

        ' This replaces the designer binding to this form's own DsAssets, so rows added here are
        ' also seen through frmMain.
        gcPhysInvMaster.DataSource = frmMain.ds_Assets
        gcPhysInvMaster.DataMember = "tblPhysInvMaster"

        ' Authentication is read from frmMain. This form's own mCoreAuthenticated field is not
        ' read here.
        If frmMain.mCoreAuthenticated = True Then

            ' Fill the grid for this location
            Call fillPhysInvMstr()
        Else
            Call BigMessageBox.Show("SQLite Server not authenticated, please restart the program to try again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Initialize the server for the phys inv
        mSvrDB = New Server

        ' Instantiate the device to check status and connections.
        mDevice = New Devices
    End Sub

    ''' <summary>
    ''' Closes the device created in Load.
    ''' </summary>
    Private Sub frmPhysInvMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Close any attached devices
        If Not mDevice Is Nothing Then
            mDevice.Close()
        End If

        ' Set to nothing the database server
        mSvrDB = Nothing

    End Sub

    ''' <summary>
    ''' Reloads frmMain's master table with the server counts of this facility and chem area, then
    ''' marks the rows unchanged. The table is cleared only when the server returns a non-empty
    ''' list. When not connected, on an error answer or on an empty list, the rows already there
    ''' stay on screen.
    ''' </summary>
    Private Sub fillPhysInvMstr()

        Dim mPhysInvMstrRsp As PhysInvMasterListResponse = Nothing
        Dim drPhysInvMstrNew As dsAssets.tblPhysInvMasterRow = Nothing

        Try

            If mCoreCtrl.IsConnected = True Then

                ' Get all phys inv masters from the server
                If mCoreCtrl.PhysInvMaster_GetAll(mPhysInvMstrRsp) = True Then

                    If mPhysInvMstrRsp IsNot Nothing AndAlso
                        mPhysInvMstrRsp.IsError = False AndAlso
                        mPhysInvMstrRsp.PhysInvMstrList IsNot Nothing AndAlso
                        mPhysInvMstrRsp.PhysInvMstrList.Count > 0 Then

                        ' Clear the dataset and set the contents
                        frmMain.ds_Assets.tblPhysInvMaster.Clear()

                        For Each mPhysInvMstrItem As PhysInvMaster In mPhysInvMstrRsp.PhysInvMstrList

                            ' Only get assets for this facility and this chem area, we have registered for only
                            ' these items.
                            If mPhysInvMstrItem.Facility = App.Configuration.FacilityId And
                                mPhysInvMstrItem.ChemArea = App.Configuration.ChemAreaId Then

                                ' Create a new line var and pass the asset to it.
                                drPhysInvMstrNew = frmMain.ds_Assets.tblPhysInvMaster.NewtblPhysInvMasterRow

                                drPhysInvMstrNew.InventoryId = mPhysInvMstrItem.InventoryId
                                drPhysInvMstrNew.InventoryDate = mPhysInvMstrItem.InventoryDate
                                drPhysInvMstrNew.InventoriedBy = mPhysInvMstrItem.InventoriedBy
                                drPhysInvMstrNew.Facility = mPhysInvMstrItem.Facility
                                drPhysInvMstrNew.FacilityName = mPhysInvMstrItem.FacilityName
                                drPhysInvMstrNew.ChemArea = mPhysInvMstrItem.ChemArea
                                drPhysInvMstrNew.ChemAreaName = mPhysInvMstrItem.ChemAreaName
                                drPhysInvMstrNew.PhysInvStatus = mPhysInvMstrItem.PhysInvStatus
                                drPhysInvMstrNew.DateDownLoad = mPhysInvMstrItem.DateDownLoad
                                drPhysInvMstrNew.DateUpLoad = mPhysInvMstrItem.DateUpload

                                ' Add the new row to the table
                                frmMain.ds_Assets.tblPhysInvMaster.Rows.Add(drPhysInvMstrNew)

                            End If

                        Next

                        ' Tell the table that there were no changes so it will not save to memory.
                        frmMain.ds_Assets.tblPhysInvMaster.AcceptChanges()

                    End If

                End If

            End If

        Catch ex As Exception
            ' Exceptions are only logged, and callers get no sign that the refresh failed.
            AppLogger.LogMsg(LogLevel.Errors, "Error in fillPhysInvMstr({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the server detail rows of one count into a new table for the report. The last step
    ''' sets True whenever no exception occurs. When not connected, or when the server has no rows,
    ''' the caller gets True and an empty table. An exception skips the assignment to
    ''' rdsPhysInvDetl, so the caller keeps its own table.
    ''' </summary>
    Private Function fillPhysInvDetl(ByVal vInventoryId As String, ByRef rdsPhysInvDetl As dsAssets.tblPhysInvDetailDataTable) As Boolean

        Dim mReturnVal As Boolean = False

        ' Set up a table to hold the data for the report
        Dim mPhysInvDetl As dsAssets.tblPhysInvDetailDataTable = New dsAssets.tblPhysInvDetailDataTable
        Dim mQty As Integer = 0
        Dim mUOM As String = ""

        Try
            If mCoreCtrl.IsConnected = True Then

                Dim mPhysInvDetlRsp As PhysInvDetailListResponse = Nothing
                Dim drPhysInvDetlNew As dsAssets.tblPhysInvDetailRow = Nothing

                ' Get all phys inv details from the server
                mReturnVal = mCoreCtrl.PhysInvDetail_GetInventoryId(vInventoryId, mPhysInvDetlRsp)
                If mReturnVal = True AndAlso
                    Not mPhysInvDetlRsp Is Nothing AndAlso
                    mPhysInvDetlRsp.IsError = False AndAlso
                    Not mPhysInvDetlRsp.PhysInvDetailList Is Nothing AndAlso
                    mPhysInvDetlRsp.PhysInvDetailList.Count > 0 Then

                    ' Step through all inventory returned from the server
                    For Each mPhysInvDetlItem As PhysInvDetail In mPhysInvDetlRsp.PhysInvDetailList

                        ' Create a new line var and pass the asset to it.
                        drPhysInvDetlNew = mPhysInvDetl.NewtblPhysInvDetailRow
                        drPhysInvDetlNew.Idx = mPhysInvDetlItem.Idx
                        drPhysInvDetlNew.InventoryId = mPhysInvDetlItem.InventoryId
                        drPhysInvDetlNew.RFIDEPC = mPhysInvDetlItem.RFIDEPC
                        drPhysInvDetlNew.RFIDTID = mPhysInvDetlItem.RFIDTID
                        drPhysInvDetlNew.SpheraId = mPhysInvDetlItem.SpheraId
                        drPhysInvDetlNew.CASNumber = mPhysInvDetlItem.CASNumber
                        drPhysInvDetlNew.Name = mPhysInvDetlItem.Name
                        drPhysInvDetlNew.Status = mPhysInvDetlItem.Status
                        drPhysInvDetlNew.RowTransfered = mPhysInvDetlItem.RowTransfered
                        drPhysInvDetlNew.TimeStamp = mPhysInvDetlItem.TimeStamp

                        ' Get the quantity and units from the RFIDEPC
                        DataManager.GetQty_and_UOM(mPhysInvDetlItem.RFIDEPC, mQty, mUOM)

                        ' Get the qty and uom from the epc
                        drPhysInvDetlNew.Qty = mQty
                        drPhysInvDetlNew.UOM = mUOM

                        ' Add the new row to the table
                        mPhysInvDetl.Rows.Add(drPhysInvDetlNew)
                        mPhysInvDetl.AcceptChanges()

                        ' reset for next loop
                        drPhysInvDetlNew = Nothing
                    Next

                End If

            End If

            ' Flag that we completed this function successfully
            mReturnVal = True

            ' Send it back to the caller
            rdsPhysInvDetl = mPhysInvDetl

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in fillPhysInvDetl({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try

        Return mReturnVal
    End Function

    ''' <summary>
    ''' Rebuilds frmMain's detail table from the server assets of this facility and chem area that
    ''' have status DNL, one row each. Rows are numbered from 1 in list order, so 5 assets with 3
    ''' DNL give Idx 1, 2 and 3. mInventoryId must be set first because every row is stamped with
    ''' it. Returns True for any non-empty server list, even when no asset is DNL. The empty table
    ''' then makes insPhysInvDetl return False.
    ''' </summary>
    Private Function fillCHMDWN() As Boolean

        Dim mReturnVal As Boolean = False
        Dim mAssetStartTime As DateTime

        Try

            If mCoreCtrl.IsConnected = True Then

                Dim mAssetRsp As AssetMstrListResponse = Nothing
                Dim drPhysInvDetlNew As dsAssets.tblPhysInvDetailRow = Nothing

                ' initialize the pk for this transaction detail
                Dim mCntr As Integer = 0

                ' Get all assets from the server for this chem area
                mAssetStartTime = Date.Now
                Dim mCallOK As Boolean = mCoreCtrl.AssetMaster_GetByFacilityChemArea(App.Configuration.FacilityId, App.Configuration.ChemAreaId, mAssetRsp)
                ' An empty or failed server answer returns False and leaves the detail table from
                ' any earlier run untouched.
                If mCallOK = True AndAlso
                    Not mAssetRsp Is Nothing AndAlso
                    mAssetRsp.IsError = False AndAlso
                    Not mAssetRsp.AssetList Is Nothing AndAlso
                    mAssetRsp.AssetList.Count > 0 Then

                    ' Clear the detail table before filling it
                    frmMain.ds_Assets.tblPhysInvDetail.Clear()

                    For Each mAssetMstr As AssetMaster In mAssetRsp.AssetList

                        ' Only get assets that are downloaded to the device
                        If mAssetMstr.Status = "DNL" Then

                            ' Create a transaction Detail record for each
                            drPhysInvDetlNew = frmMain.ds_Assets.tblPhysInvDetail.NewtblPhysInvDetailRow

                            ' Get the next pk for this detail record
                            mCntr += 1

                            drPhysInvDetlNew.Idx = mCntr
                            drPhysInvDetlNew.InventoryId = mInventoryId
                            drPhysInvDetlNew.RFIDEPC = mAssetMstr.RFIDEPC
                            drPhysInvDetlNew.RFIDTID = mAssetMstr.RFIDTID
                            drPhysInvDetlNew.SpheraId = mAssetMstr.SpheraID
                            drPhysInvDetlNew.CASNumber = mAssetMstr.CASNumber
                            drPhysInvDetlNew.Name = mAssetMstr.Name
                            ' These are the starting values of each row. Upload overwrites Status
                            ' and TimeStamp from the handheld copy and sets RowTransfered to True.
                            drPhysInvDetlNew.Status = "INV"
                            drPhysInvDetlNew.RowTransfered = False
                            drPhysInvDetlNew.TimeStamp = DfltDte

                            frmMain.ds_Assets.tblPhysInvDetail.Rows.Add(drPhysInvDetlNew)
                            frmMain.ds_Assets.tblPhysInvDetail.AcceptChanges()

                            ' reset for next loop
                            drPhysInvDetlNew = Nothing
                        End If
                    Next

                    mReturnVal = True
                End If

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in fillCHMDWN({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try

        Return mReturnVal
    End Function

    ''' <summary>
    ''' Copies the master row into a PhysInvMaster and inserts it on the server. On success the
    ''' object sent is kept in mPhysInvMstr for the detail rollback and the SQLite build. Any
    ''' failure shows a message or is logged, returns False and leaves mPhysInvMstr as it was.
    ''' </summary>
    Private Function insPhysInvMstr(ByVal pPhysInvMstr As dsAssets.tblPhysInvMasterRow) As Boolean

        Dim mReturnVal As Boolean = False
        Dim mCoreResponse As CoreResponse = Nothing

        Try
            Dim mPhysInvMstr As PhysInvMaster = New PhysInvMaster

            mPhysInvMstr.InventoryId = pPhysInvMstr.InventoryId
            mPhysInvMstr.InventoryDate = pPhysInvMstr.InventoryDate
            mPhysInvMstr.InventoriedBy = pPhysInvMstr.InventoriedBy
            mPhysInvMstr.Facility = pPhysInvMstr.Facility
            mPhysInvMstr.FacilityName = pPhysInvMstr.FacilityName
            mPhysInvMstr.ChemArea = pPhysInvMstr.ChemArea
            mPhysInvMstr.ChemAreaName = pPhysInvMstr.ChemAreaName
            mPhysInvMstr.PhysInvStatus = pPhysInvMstr.PhysInvStatus
            mPhysInvMstr.DateDownLoad = pPhysInvMstr.DateDownLoad
            mPhysInvMstr.DateUpload = pPhysInvMstr.DateUpLoad

            If mCoreCtrl.PhysInvMaster_Insert(mPhysInvMstr, mCoreResponse) = True Then
                If mCoreResponse IsNot Nothing Then
                    If mCoreResponse.IsError = False Then

                        ' Save the server record, we will use it later in processing
                        Me.mPhysInvMstr = mPhysInvMstr
                        mReturnVal = True

                    Else
                        BigMessageBox.Show("Core PhysInvMstr_Insert returned with error: " & mCoreResponse.ErrMsg, "Info", MessageBoxButtons.OK)
                    End If
                Else
                    BigMessageBox.Show("Core PhysInvMstr_Insert returned no CoreResponse", "Error", MessageBoxButtons.OK)
                End If
            Else
                BigMessageBox.Show("Core PhysInvMstr_Insert returned with no success", "Error", MessageBoxButtons.OK)
            End If


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in insPhysInvMstr({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try

        Return mReturnVal

    End Function

    ''' <summary>
    ''' Sends every row of frmMain's detail table to the server as a new PhysInvDetail, without Idx.
    ''' mReturnVal is set only after a row is accepted, so an empty table returns False and the
    ''' master just inserted is deleted.
    ''' </summary>
    Private Function insPhysInvDetl() As Boolean

        Dim mReturnVal As Boolean = False
        Dim mCoreResponse As CoreResponse = Nothing

        Try
            Dim mCoreResponseDel As CoreResponse

            For Each mPhysInvDetl As dsAssets.tblPhysInvDetailRow In frmMain.ds_Assets.tblPhysInvDetail.Rows

                Dim mPhysInvDetl2 As PhysInvDetail = New PhysInvDetail

                mPhysInvDetl2.InventoryId = mPhysInvDetl.InventoryId
                mPhysInvDetl2.RFIDEPC = mPhysInvDetl.RFIDEPC
                mPhysInvDetl2.RFIDTID = mPhysInvDetl.RFIDTID
                mPhysInvDetl2.SpheraId = mPhysInvDetl.SpheraId
                mPhysInvDetl2.CASNumber = mPhysInvDetl.CASNumber
                mPhysInvDetl2.Name = mPhysInvDetl.Name
                mPhysInvDetl2.Status = mPhysInvDetl.Status
                mPhysInvDetl2.RowTransfered = mPhysInvDetl.RowTransfered
                mPhysInvDetl2.TimeStamp = mPhysInvDetl.TimeStamp

                If mCoreCtrl.PhysInvDetail_Insert(mPhysInvDetl2, mCoreResponse) = True Then
                    If mCoreResponse IsNot Nothing Then
                        If mCoreResponse.IsError = False Then
                        Else
                            BigMessageBox.Show("Core PhysInvDetl_Insert returned with error: " & mCoreResponse.ErrMsg, "Info", MessageBoxButtons.OK)
                            ' The first rejected row stops the loop, and the rows after it are not
                            ' sent.
                            mReturnVal = False
                            Exit For
                        End If
                    Else
                        BigMessageBox.Show("Core PhysInvDetl_Insert returned no CoreResponse", "Error", MessageBoxButtons.OK)
                        mReturnVal = False
                        Exit For
                    End If
                Else
                    BigMessageBox.Show("Core PhysInvDetl_Insert returned with no success", "Error", MessageBoxButtons.OK)
                    mReturnVal = False
                    Exit For
                End If

                mReturnVal = True
            Next

            mCoreResponseDel = Nothing

            ' If we optained a server master record and the detail did not complete write successfully the delete the master
            If mReturnVal = False Then
                If Not mPhysInvMstr Is Nothing Then
                    If mCoreCtrl.PhysInvMaster_Delete(mPhysInvMstr, mCoreResponseDel) = True Then
                        If Not mCoreResponseDel Is Nothing Then
                            If mCoreResponseDel.IsError = True Then
                                BigMessageBox.Show("Core PhysInvMstr_Delete returned with error: " & mCoreResponseDel.ErrMsg, "Info", MessageBoxButtons.OK)
                            End If
                        Else
                            BigMessageBox.Show("Core reset PhysInvMstr_Delete returned no CoreResponse", "Error", MessageBoxButtons.OK)
                        End If
                    Else
                        BigMessageBox.Show("Core PhysInvMstr_Delete returned with no success", "Error", MessageBoxButtons.OK)
                    End If
                End If
            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in insPhysInvDetl({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try

        Return mReturnVal

    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a count. It checks the docked handheld and refuses when this area already has an OPN
    ''' count. It clears the old handheld and desktop files, writes the master and detail rows to
    ''' the server, builds the SQLite file and copies it to the handheld. All device and desktop
    ''' cleanup runs before any server write, so a cleanup failure leaves the server untouched.
    ''' </summary>
    Private Sub btnNewInventory_Click(sender As Object, e As EventArgs) Handles btnNewInventory.Click
        Dim ReturnVal As Boolean = False
        Dim mAnswer As String = String.Empty

        Dim mSvrFile As String = System.IO.Path.Combine(App.Configuration.DesktopFolder, App.Configuration.DBLiteName)

        Try
            ' Create an inventory to store for this Chem Area
            ' =========================================================

            ' Create the file for the handheld, with phys inv information inside

            ' Is a handhled docked?
            ReturnVal = mDevice.DeviceDocked(mAnswer)

            If ReturnVal = False Then
                BigMessageBox.Show("No Handhelds docked." & mAnswer, "Info", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Is a handheld directory present?
            ReturnVal = mDevice.DeviceFolderExists(mAnswer)
            ' ReturnVal carries the folder checks down to the desktop-file step below. When a
            ' handheld file exists and its delete succeeds, that delete result replaces them.
            If ReturnVal = True Then
                ' Does the desktop directory exist?
                ReturnVal = Directory.Exists(App.Configuration.DesktopFolder)
            End If

            ' Refresh the grid so we are sure we are starting with current data
            Call fillPhysInvMstr()

            ' Is an inventory already present that is OPN?
            Dim mOKFlagReturn As Boolean = False
            ' Any OPN row for this facility and chem area stops the new count. An empty table
            ' allows it.
            If frmMain.ds_Assets.tblPhysInvMaster.Rows.Count > 0 Then
                For Each item In frmMain.ds_Assets.tblPhysInvMaster
                    If item.Facility = App.Configuration.FacilityId And
                        item.ChemArea = App.Configuration.ChemAreaId And
                        item.PhysInvStatus = "OPN" Then
                        BigMessageBox.Show("Inventory already present and open", "Info", MessageBoxButtons.OK)
                        mOKFlagReturn = False
                        Exit For
                    Else
                        mOKFlagReturn = True
                    End If
                Next
            Else
                mOKFlagReturn = True
            End If

            If mOKFlagReturn = True Then


                ' If a handheld file is present, delete it
                If mDevice.DeviceFileExists(mAnswer) = True Then

                    ' First delete the file to be safe that it is gone.
                    ReturnVal = mDevice.DeleteFile_HH(mAnswer)
                    If ReturnVal = False Then
                        BigMessageBox.Show(mAnswer, "Info", MessageBoxButtons.OK)
                        Exit Sub
                    End If

                End If

                ' Create the file
                If ReturnVal = True Then

                    ' If the database file exists, delete it.
                    If File.Exists(mSvrFile) Then
                        Try
                            File.Delete(mSvrFile)
                            ReturnVal = True
                        Catch ex As Exception
                            ReturnVal = False
                            mAnswer = "Can not Delete File"
                            BigMessageBox.Show("Can not write to Desktop file: " & mAnswer, "Info", MessageBoxButtons.OK)
                        End Try

                        If ReturnVal = False Then
                            Exit Sub
                        End If
                    End If

                Else
                    BigMessageBox.Show("Can not write to Desktop file: " & mAnswer, "Info", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' Into the file add the needed information 
                ' __________________________________________

                ' Initialize
                Dim mPhysInvRow As dsAssets.tblPhysInvMasterRow = frmMain.ds_Assets.tblPhysInvMaster.NewtblPhysInvMasterRow

                ' Load the pertinent information
                'Get the current year, month, and date
                mPhysInvRow.InventoryId = Now.Year.ToString & "-" & Now.Month.ToString("00").ToString & "-" & Now.Day.ToString("00") & "-" & Now.Hour.ToString("00") & "-" & Now.Minute.ToString("00") & "-" & Now.Second.ToString("00")
                mPhysInvRow.InventoryDate = Now
                mPhysInvRow.InventoriedBy = "TODO: find who"
                mPhysInvRow.Facility = App.Configuration.FacilityId
                mPhysInvRow.FacilityName = App.Configuration.FacilityName
                mPhysInvRow.ChemArea = App.Configuration.ChemAreaId
                mPhysInvRow.ChemAreaName = App.Configuration.ChemAreaName
                mPhysInvRow.PhysInvStatus = "OPN"
                mPhysInvRow.DateDownLoad = Now
                ' DateUpLoad keeps DfltDte until the count is uploaded or cancelled.
                mPhysInvRow.DateUpLoad = DfltDte

                ' Load the phys inv master rows into the database
                frmMain.ds_Assets.tblPhysInvMaster.Rows.Add(mPhysInvRow)

                ' Save the Inventory ID
                mInventoryId = mPhysInvRow.InventoryId

                ' Tell the table that there were no changes so it will be saved to local memory.
                frmMain.DsAssets.tblPhysInvMaster.AcceptChanges()

                ' Build the detail rows from the assets downloaded for this chem area
                If fillCHMDWN() = True Then

                    ' Insert the Phys Inv Mstr record into the database
                    If insPhysInvMstr(mPhysInvRow) = True Then
                        ' insPhysInvDetl uses the master stored by insPhysInvMstr to remove it on
                        ' failure, so the master insert must come first.
                        If insPhysInvDetl() = True Then


                            Try


                                ' Add the Phys Inv File back to the calling DB ******************************
                                ' ***************************************************************************
                                ' Create the database into the SQLite server
                                ' First Duplicate the desktop service database
                                ' When duplicate is called it drops the SQLite DB before create

                                ReturnVal = mSvrDB.duplicateDatabase

                                ' Delete the file if present
                                If ReturnVal = True Then
                                    ReturnVal = mSvrDB.DeleteSQLiteDB
                                Else
                                    ReturnVal = True
                                End If

                                ' create SQLile and phys inv database
                                If ReturnVal = True Then
                                    ReturnVal = mSvrDB.createDatabase()
                                End If

                                ' Insert the Phys Inv master record from the calling database into the SQLite DB.
                                If ReturnVal = True Then
                                    ' This is the master object sent to the server by
                                    ' insPhysInvMstr, not one read back from the server.
                                    ReturnVal = mSvrDB.InsertSQLiteMstr(mPhysInvMstr)
                                End If

                                ' Now add the detail records
                                If ReturnVal = True Then
                                    ReturnVal = mSvrDB.InsertSQLiteDetl()
                                End If

                                ' Now write the SQLite file
                                If ReturnVal = True Then

                                    ' *** Add a garbage collection just before writing the handheld file for the app to the device
                                    ' This seems to solve the memory leak issue, but we are not sure at this time!
                                    System.GC.Collect()
                                    System.GC.WaitForPendingFinalizers()

                                    ReturnVal = mDevice.WritePIFileToHandheld(mAnswer)

                                    If ReturnVal = True Then
                                        BigMessageBox.Show("Inventory created!", "Info", MessageBoxButtons.OK)
                                    Else
                                        ' something went wrong either in building or in writing file, remove the rows we added to the server
                                        Dim mCoreResponse As CoreResponse = Nothing
                                        ' On a failed handheld write only the server master is
                                        ' removed. The desktop file is deleted only when that
                                        ' removal returns True, and no message is shown on this
                                        ' path.
                                        If mCoreCtrl.PhysInvMaster_Delete(mPhysInvMstr, mCoreResponse) = True Then
                                            File.Delete(mSvrFile)
                                        End If
                                    End If
                                Else
                                    ' On this path the master and detail rows already written to
                                    ' the server stay in place.
                                    BigMessageBox.Show("Unable to create Inventory", "Info", MessageBoxButtons.OK)
                                End If

                            Catch ex As Exception
                                AppLogger.LogMsg(LogLevel.Errors, "Error in btnNewInventory:: SQLite Save({0})", ex.Message & ControlChars.NewLine & ex.ToString)
                            End Try

                        Else
                            BigMessageBox.Show("Unable to Create Inventory Detail Items", "Info", MessageBoxButtons.OK)
                        End If

                    Else
                        BigMessageBox.Show("Unable to Create Inventory Master", "Info", MessageBoxButtons.OK)
                    End If
                Else
                    BigMessageBox.Show("Unable to Bulid Inventory Detail entries", "Info", MessageBoxButtons.OK)
                End If
            End If

            ' Refresh the display for the caller
            ' =========================================================
            Call fillPhysInvMstr()


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in New Create Inventory Assignsment({0})", ex.Message & ControlChars.NewLine & ex.ToString)
            BigMessageBox.Show("Error in New Inventory:  " & ex.Message, "Info", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Pulls the scanned SQLite file from the docked handheld and merges its detail rows into the
    ''' server detail rows. It works on the one open count of this facility and chem area, then
    ''' closes that count on the server and removes the file from the handheld. Exactly one OPN
    ''' master must be in the table after the refresh.
    ''' </summary>
    Private Sub btnUploadPhysInv_Click(sender As Object, e As EventArgs) Handles btnUploadPhysInv.Click
        Dim returnStr As String = String.Empty
        ' This local mPhysInvMstr hides the form field of the same name inside this method.
        Dim mPhysInvMstr As New Physical_Inv ' data class for holding information for complete transaction, we will read in and write to the server
        Dim mPhysInvMstrSQLite As PhysInvMaster = Nothing
        Dim mPhysInvDetlSQLite As New PhysInvDetailListResponse
        Dim mPhysInvDetlTbl As New dsAssets.tblPhysInvDetailDataTable
        Dim mHH_Folder As String = App.Configuration.HH_Folder
        Dim mLocalFolder As String = App.Configuration.DesktopFolder
        Dim mSvrFileDBNM As String = App.Configuration.DBLiteName
        Dim mHH_FileFullDBNM As String = Path.Combine(mHH_Folder, mSvrFileDBNM)
        ' mLocalFileFullDBNM is the same desktop path as mSvrFile in btnNewInventory,
        ' DesktopFolder joined with DBLiteName.
        Dim mLocalFileFullDBNM As String = Path.Combine(mLocalFolder, mSvrFileDBNM)

        Try

            ' Fill so we have the latest data
            Call fillPhysInvMstr()

            ' Find the open inventory so we get the inventoryId, there should really only be one.
            Dim mOpenRows As Integer = 0
            For Each item In frmMain.ds_Assets.tblPhysInvMaster
                If item.Facility = App.Configuration.FacilityId And
                    item.ChemArea = App.Configuration.ChemAreaId And
                    item.PhysInvStatus = "OPN" Then
                    mOpenRows += 1
                End If
            Next

            ' If 0 rows or more than one row of open phys invs someone messed with the file, error out
            If mOpenRows < 1 Then
                BigMessageBox.Show("No open inventory for this area", "Info", MessageBoxButtons.OK)
                Exit Sub
            End If

            If mOpenRows > 1 Then
                BigMessageBox.Show("More than one (" & mOpenRows.ToString & ") open inventory for this area", "Info", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Must remove any local desktop sqlite file here, should not be there we remove it from the desktop everytime we
            ' write to the desktop, just a check to make sure.
            If File.Exists(mLocalFileFullDBNM) Then
                Try
                    File.Delete(mLocalFileFullDBNM)
                Catch ex As Exception
                    returnStr = "Cannot delete local desktop sqlite file"
                    BigMessageBox.Show(returnStr & ControlChars.NewLine & ex.Message, "Info", MessageBoxButtons.OK)
                    AppLogger.LogMsg(LogLevel.Errors, "Error in Upload On Desktop ({0})", returnStr & ControlChars.NewLine & ex.Message & ControlChars.NewLine & ex.ToString)
                End Try
            End If

            ' Get the file from the handheld
            ' -------------------------------------------------------------------------------
            If mDevice.DeviceDocked(returnStr) = True Then
                If mDevice.DeviceFileExists(returnStr) = True Then
                    If mDevice.GetPIFileFromHandheld(returnStr) = False Then
                        BigMessageBox.Show(returnStr, "Info", MessageBoxButtons.OK)
                        AppLogger.LogMsg(LogLevel.Warnings, "No File Returned from HH{0}: ", returnStr)
                        Exit Sub
                    End If
                Else
                    BigMessageBox.Show(returnStr, "Info", MessageBoxButtons.OK)
                    AppLogger.LogMsg(LogLevel.Warnings, "Error in BuildSQLiteAssignDBEWWD:: Device Not Docked({0})", returnStr)
                    Exit Sub
                End If
            Else
                BigMessageBox.Show(returnStr, "Info", MessageBoxButtons.OK)
                AppLogger.LogMsg(LogLevel.Info, "Error in BuildSQLiteAssignDBEWWD:: DeviceDocked Returned Back Not Docked({0})", returnStr)
                Exit Sub
            End If

            ' Now after a garbage collection, we read in the device file
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            If mSvrDB.ReadMstr(mPhysInvMstrSQLite) = True Then
                If mPhysInvMstrSQLite IsNot Nothing Then

                    ' Save the master record to our class
                    mPhysInvMstr.PhysInvMstr = mPhysInvMstrSQLite

                    If mSvrDB.ReadDetl(mPhysInvDetlSQLite) = True Then
                        ' An empty detail list shows a message and stops the upload.
                        If mPhysInvDetlSQLite.IsError = False AndAlso
                            Not mPhysInvDetlSQLite.PhysInvDetailList Is Nothing AndAlso
                            mPhysInvDetlSQLite.PhysInvDetailList.Count > 0 Then
                            ' save to the class for transfer to the server.
                            mPhysInvMstr.PhysInvDtl = mPhysInvDetlSQLite.PhysInvDetailList
                        Else
                            BigMessageBox.Show("PhysInvDetails returned Empty", "Info", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    Else
                        BigMessageBox.Show("No Phys Inv Details returned", "Info", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Else
                    BigMessageBox.Show("No Phys Inv Master returned", "Info", MessageBoxButtons.OK)
                    Exit Sub
                End If
            Else
                BigMessageBox.Show("No PhysInv Read", "Info", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' We have the file contents. We need to first get the master from the server.
            Dim mPhysInvMstrSvr As PhysInvMaster = Nothing
            If mCoreCtrl.PhysInvMaster_GetByInventoryId(mPhysInvMstrSQLite.InventoryId, mPhysInvMstrSvr) = True AndAlso
                mPhysInvMstrSvr IsNot Nothing AndAlso
                mPhysInvMstrSvr.IsError = False Then
                ' Only an OPN master is closed, and the status is trimmed before the compare. CLO
                ' is set here on the copy in memory and reaches the server only through
                ' PhysInvMaster_Update further down.
                If mPhysInvMstrSvr.PhysInvStatus.Trim = "OPN" Then

                    ' Only update it if it is open!
                    mPhysInvMstrSvr.DateUpload = Date.Now
                    mPhysInvMstrSvr.PhysInvStatus = "CLO"

                Else
                    ' Stop with an error, user messed with the file on the handheld, the master say it is no longer open.

                    BigMessageBox.Show("Inventory is no longer open it may have been Cancelled", "Info", MessageBoxButtons.OK)
                    ' Leaving here writes nothing to the server and leaves the handheld file in
                    ' place. A count cancelled with btnCancelPI always stops at this point.
                    Exit Sub

                End If
            Else
                BigMessageBox.Show("Problem 1- no server returned PhysInvMstr record", "Error", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Now with the Master so we can update it laster we will process the details.
            Dim mPhysInvDetlSvr As PhysInvDetailListResponse = Nothing

            If mCoreCtrl.PhysInvDetail_GetInventoryId(mPhysInvMstrSQLite.InventoryId, mPhysInvDetlSvr) = True AndAlso
                mPhysInvDetlSvr IsNot Nothing AndAlso
                mPhysInvDetlSvr.IsError = False AndAlso
                Not mPhysInvDetlSvr.PhysInvDetailList Is Nothing AndAlso
                mPhysInvDetlSvr.PhysInvDetailList.Count > 0 Then

                ' Handheld rows are matched to server rows by RFIDEPC with a full scan of the
                ' server list for each one. With 500 scanned rows against 500 server rows that is
                ' up to 250,000 comparisons. The first server row with the same EPC is the one
                ' updated. Two handheld rows with one EPC both update that same server row, and
                ' the later one is what stays.
                For Each mPhysInvDetlHH As PhysInvDetail In mPhysInvDetlSQLite.PhysInvDetailList
                    Dim FoundRec As Boolean = False

                    ' Locate Detl row and update back if found, process back as appropriate based on status
                    For Each mPhysInvDetlSvrItem As PhysInvDetail In mPhysInvDetlSvr.PhysInvDetailList
                        FoundRec = False
                        ' Locate row and update
                        If mPhysInvDetlHH.RFIDEPC = mPhysInvDetlSvrItem.RFIDEPC Then
                            ' Found it now update
                            mPhysInvDetlSvrItem.Status = mPhysInvDetlHH.Status
                            mPhysInvDetlSvrItem.RowTransfered = True
                            mPhysInvDetlSvrItem.TimeStamp = mPhysInvDetlHH.TimeStamp
                            FoundRec = True

                            ' Update the detail record to the server
                            Dim mCoreResponse As CoreResponse = Nothing
                            Dim mCoreOK As Boolean = False
                            mCoreOK = mCoreCtrl.PhysInvDetail_Update(mPhysInvDetlSvrItem, mCoreResponse)
                            ' The result of each detail write is kept only on the handheld row. A
                            ' failed update or insert does not stop the loop or the master update
                            ' below.
                            mPhysInvDetlHH.RowTransfered = mCoreOK


                            Exit For
                        End If
                    Next

                    ' A scanned tag with no server row is inserted as a new detail row. Server
                    ' rows that the handheld did not return are left as they were.
                    If FoundRec = False Then
                        ' No record found so insert a new one.

                        ' Insert a new detail record and fill in required masters
                        Dim mCoreResponse As CoreResponse = Nothing
                        Dim mCoreOK As Boolean = False
                        Dim mPhysInvDetl As New PhysInvDetail
                        ' Only the tag ids, SpheraId, status and time come from the handheld here.
                        ' CASNumber and Name are sent blank and Idx is sent as -1.
                        mPhysInvDetl.Idx = -1
                        mPhysInvDetl.InventoryId = mPhysInvMstrSvr.InventoryId
                        mPhysInvDetl.RFIDEPC = mPhysInvDetlHH.RFIDEPC
                        mPhysInvDetl.RFIDTID = mPhysInvDetlHH.RFIDTID
                        mPhysInvDetl.SpheraId = mPhysInvDetlHH.SpheraId
                        mPhysInvDetl.CASNumber = ""
                        mPhysInvDetl.Name = ""
                        mPhysInvDetl.Status = mPhysInvDetlHH.Status
                        mPhysInvDetl.RowTransfered = True
                        mPhysInvDetl.TimeStamp = mPhysInvDetlHH.TimeStamp

                        ' Insert the detail record to the server
                        mCoreOK = mCoreCtrl.PhysInvDetail_Insert(mPhysInvDetl, mCoreResponse)
                        mPhysInvDetlHH.RowTransfered = mCoreOK
                    End If

                Next

                ' Update the master record on the server, we know we should change the status to CLO for closed.
                mPhysInvMstrSvr.InventoryId = mPhysInvMstrSQLite.InventoryId

                mPhysInvMstrSvr.DateUpload = Date.Now
                Dim mCoreResponseUpdateMstr As CoreResponse = Nothing
                ' Only the Boolean from the update call is checked. The handheld file is deleted
                ' only after it returns True, so a failed master update leaves the file on the
                ' device.
                If mCoreCtrl.PhysInvMaster_Update(mPhysInvMstrSvr, mCoreResponseUpdateMstr) = True Then

                    ' We now delete the file from the handheld when we completed the update successfully
                    BigMessageBox.Show("Inventory Uploaded for: " & mPhysInvMstrSvr.InventoryId & " also removed from HH", "Info", MessageBoxButtons.OK)
                    Dim mFileFromHH As String = String.Empty
                    mDevice.DeleteFile_HH(mFileFromHH)
                    ' mFileFromHH holds whatever DeleteFile_HH passes back through its ByRef
                    ' argument. The delete result is logged, not checked.
                    AppLogger.LogMsgUncond(LogLevel.Info, "Phys Inv removed from HH: {0}", mFileFromHH)
                End If

                ' Refresh the grid so we are sure we are starting with current data
                Call fillPhysInvMstr()

            Else
                BigMessageBox.Show("Problem 2- no server returned PhysInvDetl record", "Error", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in Upload On Desktop ({0})", ex.Message & ControlChars.NewLine & ex.ToString)
            BigMessageBox.Show("Upload Inventory Error: " & ex.Message, "Info", MessageBoxButtons.OK)
        End Try

    End Sub
    ''' <summary>
    ''' Shows a print preview of one count, using the first selected grid row for the header.
    ''' </summary>
    Private Sub btnPIEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPIEdit.ButtonClick

        ' get the appropriate detail row
        Dim mSelectR As Integer() = GridView1.GetSelectedRows()

        ' Must deal with the first line selected do to ACE run times multiple lines coming to the underlying program.
        ' Time persists and form gets locked, behaves like a loop.

        ' Retrieve the selected parent and child rows from your data source

        ' Access the row data within the form or grid view and use it to prepare your report's data
        Dim ParentRow As dsAssets.tblPhysInvMasterRow = GridView1.GetDataRow(mSelectR(0))

        Dim drPhysInvDtl As New dsAssets 'dataset 
        Dim tblPhysInvDetails As New dsAssets.tblPhysInvDetailDataTable 'DataTable

        ' Create an instance of the report
        Dim report As New frmPhysInvReport

        ' Assign the data source to the report (optional)
        report.rlblCurDte.Text = Now()
        report.rLblChemAreaName.Text = ParentRow.ChemAreaName
        report.rlblFacilityName.Text = ParentRow.FacilityName
        report.rlblInvtoryDte.Text = ParentRow.InventoryDate

        ' fillPhysInvDetl also returns True with an empty table when not connected, so the preview
        ' can open with a header and no detail lines.
        If fillPhysInvDetl(ParentRow.InventoryId, tblPhysInvDetails) = True Then
            report.DataSource = tblPhysInvDetails
            report.DataMember = "tblPhysInvDetail"
        End If

        ' Create the XtraReport assets 
        Dim reportTool As ReportPrintTool = New ReportPrintTool(report, False)

        ' Show the preview dialog with the report and the dataset
        ' ********************************************************************************
        ' Note: the preview dialog show will centers the report on the screen, but it
        ' will not depend on screen resolution, if the screen is set to 100% scaling the 
        ' centering function appears to work!
        ' ********************************************************************************
        reportTool.ShowPreviewDialog()

        ' Dispose of the report tool when the preview dialog is closed
        reportTool.Dispose()


    End Sub

    ''' <summary>
    ''' Marks exactly one selected count as cancelled on the server. It sends the full master with
    ''' the cancelled status code and DateUpload set to now, without checking the current status.
    ''' Upload then refuses that count at its OPN check.
    ''' </summary>
    Private Sub btnCancelPI_Click(sender As Object, e As EventArgs) Handles btnCancelPI.Click
        ' Cancel the selected inventory row and mark it as cancelled in the system

        Try
            ' First check for something selected.

            ' get the appropriate detail row
            Dim mSelectR As Integer() = GridView1.GetSelectedRows()
            If mSelectR.Count <> 1 Then
                BigMessageBox.Show("Select only one Inventory to cancel", "Info", MessageBoxButtons.OK)
            Else

                Dim drSelectPhysInvM As dsAssets.tblPhysInvMasterRow = GridView1.GetDataRow(mSelectR(0))

                ' Build a message file to send to the server
                Dim mCoreResponse As CoreResponse = Nothing
                Dim mPhysInvMstr As New PhysInvMaster
                mPhysInvMstr.InventoryId = drSelectPhysInvM.InventoryId
                mPhysInvMstr.InventoryDate = drSelectPhysInvM.InventoryDate
                mPhysInvMstr.InventoriedBy = drSelectPhysInvM.InventoriedBy
                mPhysInvMstr.Facility = drSelectPhysInvM.Facility
                mPhysInvMstr.FacilityName = drSelectPhysInvM.FacilityName
                mPhysInvMstr.ChemArea = drSelectPhysInvM.ChemArea
                mPhysInvMstr.ChemAreaName = drSelectPhysInvM.ChemAreaName
                ' The cancelled status comes from PhysInvStat, while open and closed use the
                ' literals OPN and CLO.
                mPhysInvMstr.PhysInvStatus = PhysInvStat.Cancelled.Code
                mPhysInvMstr.DateDownLoad = drSelectPhysInvM.DateDownLoad
                mPhysInvMstr.DateUpload = Date.Now

                If mCoreCtrl.PhysInvMaster_Update(mPhysInvMstr, mCoreResponse) = True Then
                    If mCoreResponse.IsError = False Then
                        ' Success, Refresh the grid so we are sure we are starting with current data
                        Call fillPhysInvMstr()
                    Else
                        BigMessageBox.Show("InventoryId Update Error: " & drSelectPhysInvM.InventoryId & "_" & mCoreResponse.ErrMsg, "Info", MessageBoxButtons.OK)
                    End If
                Else
                    BigMessageBox.Show("InventoryId Update Error: " & drSelectPhysInvM.InventoryId, "Info", MessageBoxButtons.OK)
                End If

            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "Error in btnCancelPI_Click ({0})", ex.Message & ControlChars.NewLine & ex.ToString)
        End Try


    End Sub
End Class
