Imports RenleTro.FTDI
Imports RenleTro.Logger
Imports RenroNex.Selrozo.TagStructure

''' <summary>
''' The state and helpers the other pieces of frmMain use: the tag-operation values, the panel
''' and message helpers, the reader start and the worker-thread exits.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Tag operation state "

    ''' <summary>
    ''' The tag found for a kill, decoded; Nothing when the tag in the field is not a LabTrk128.
    ''' </summary>
    Private mRFIDTagToKill As LabTrk128
    Private mRFIDTagToKill_OriginalData As String
    Private mRFIDtagToWrite_OriginalData As String
    ''' <summary>
    ''' The tag data (TID) of the last single tag read.
    ''' </summary>
    Private mRFIDtag_Data As String

    ''' <summary>
    ''' How long a verified write stays on screen before the form returns to Ready.
    ''' </summary>
    Private Const RESULT_PAUSE_MS As Integer = 1500

#End Region

#Region " Run mode helpers "

    ''' <summary>
    ''' Applies the control states of newMode with the overrides of one panel (a PluginParms name)
    ''' while that panel is open. The recorded run mode stays as it is, so closing the panel can
    ''' return to it.
    ''' </summary>
    Private Sub SetControlVisibility(ByVal parmName As String, ByVal newMode As RunModes)
        ClearForm(parmName, newMode)
    End Sub

    ''' <summary>
    ''' Hides the floating panels (new chemical area, special instructions, activity report).
    ''' </summary>
    Private Sub DisablePanels()
        pnlNewChemArea.Visible = False
        pnlSpl_Inst.Visible = False
        pnlActivityRpt.Visible = False
    End Sub

    ''' <summary>
    ''' Starts the reader work the current run mode asks for: a re-verify rewrites the pending tag
    ''' (its completion verifies it again); every other mode reads the tags in the field.
    ''' </summary>
    Private Sub HandleReVerify()
        If currentMode = RunModes.ReVerifyTag Then
            WriteTag(False)
        Else
            StartTagVerify()
        End If
    End Sub

    ''' <summary>
    ''' Checks the edited record and saves it. A quantity that is not a whole number is refused and
    ''' nothing is saved.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim qty As Integer
        If Not Integer.TryParse(txtQuantity.Text.Trim, qty) Then
            RenleTro.Windows.Forms.BigMessageBox.Show("Please enter a valid quantity.", "Quantity", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtQuantity.Focus()
            Return False
        End If
        Return SaveAsset()
    End Function

    ''' <summary>
    ''' Loads the asset record of the tag about to be killed; True when the tag has a record.
    ''' </summary>
    Private Function UpdateObservation(ByVal epc As String) As Boolean
        Dim row As dsAssets.AssetMasterRow = ds_Assets.AssetMaster.FindByRFIDEPC(epc)
        If row IsNot Nothing Then mDBRow = row
        Return row IsNot Nothing
    End Function

    ''' <summary>
    ''' Keeps the result on screen for a moment while the window still repaints.
    ''' </summary>
    Private Sub PauseForResult()
        Dim stpw As Stopwatch = Stopwatch.StartNew()
        While stpw.ElapsedMilliseconds < RESULT_PAUSE_MS
            Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While
    End Sub

#End Region

#Region " Lights and messages "

    ''' <summary>
    ''' Flashes the reader light, e.g. while more than one tag is in the field.
    ''' </summary>
    Private Sub TurnOnLightBtns()
        tmrFlash.Enabled = True
    End Sub

    ''' <summary>
    ''' Stops the flashing and shows the reader light steady.
    ''' </summary>
    Private Sub TurnOffLightBtns()
        tmrFlash.Enabled = False
        lblRFIDState.BackColor = Color.LimeGreen
    End Sub

    Private Sub SetMessage(ByVal msg As String)
        lastMsg = msg
        lblMessage.Text = msg
    End Sub

    ''' <summary>
    ''' Shows a status message that the message timer clears.
    ''' </summary>
    Private Sub PostStatusMessage(ByVal msg As String)
        SetMessage(msg)
        tmrClearMsg.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to mode and shows msg for it.
    ''' </summary>
    Private Sub ShowModeMessage(ByVal msg As String, ByVal mode As RunModes)
        SetRunMode(mode)
        SetMessage(msg)
    End Sub

#End Region

#Region " Reader "

    ''' <summary>
    ''' Creates and starts the reader control on the configured COM port.
    ''' </summary>
    Private Sub InitializeRFIDReader()
        Try
            mRFID_Port = App.Configuration.RFIDCOMPort
            StartReader()
            mRFID_isInit = mRFID IsNot Nothing
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "{0} initializing the RFID reader. Error: {1}", Text, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the reader's USB (FTDI) device and keeps its serial number. No device leaves the
    ''' serial number as it is.
    ''' </summary>
    Private Sub GetUSBInfo_04()
        Dim devices As List(Of RenleTro.FTDI.FTDI.DeviceInfo) = Nothing
        Dim status As RenleTro.FTDI.FTDI.StatusCode = Nothing
        Try
            If FTDIUSBPort.GetDeviceList(devices, status) Then
                For Each device As RenleTro.FTDI.FTDI.DeviceInfo In devices
                    If device.ID = M6e_DevKit_PID Or device.ID = 67348009 Then mRFID_Serial = device.SerialNumber
                Next
            End If
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "{0} getting USB info. Message: {1}", Text, ex.ToString)
        End Try
    End Sub

#End Region

#Region " Worker threads "

    ''' <summary>
    ''' Stops the reader control's worker thread.
    ''' </summary>
    Private Sub THREAD_DoWork_Exit()
        If mRFID IsNot Nothing Then StopHardware()
    End Sub

    ''' <summary>
    ''' Stops the Core client's worker thread.
    ''' </summary>
    Private Sub THREAD_DoWorkSync_Exit()
        StopCore()
    End Sub

#End Region

End Class
