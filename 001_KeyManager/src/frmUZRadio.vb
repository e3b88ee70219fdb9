' Runs service operations on a device over a serial port or BLE: reading device info, leaving
' service mode, reading the event log, setting the clock, updating firmware and restoring factory
' settings. One DeviceConnection, created in the constructor, is shared by every handler. Its
' Connected event recolours the connection checkbox, and FormClosing unhooks that handler and
' closes the link. Ticking the checkbox opens the port chosen in the combo box. Each result is
' added to the front of the info text box with a time stamp, so the newest entry stays on top.
Imports System.IO.Ports
Imports CpbLib
Imports UZ.Lib
Imports ClexSerWin.ProtoLib

Public Class frmUZRadio
    Private ReadOnly dc As DeviceConnection
    Private ReadOnly DeviceConnected As Boolean = False
    Private ReadOnly BLEDevice As String = My.Resources.BLEDevice

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = String.Format("{0} ({1})", My.Resources.ConnectToDevice, OEM.ReaderGroups(1))
        ' Add any initialization after the InitializeComponent() call.
        lblComPort.Text = My.Resources.ComPort
        chkConnection.Text = My.Resources.Connection
        btnPing.Text = My.Resources.GetDeviceInfo
        btnExitServiceMode.Text = My.Resources.ExitServiceMode
        btnReadEvents.Text = My.Resources.GetEventLog

        btnSetClock.Text = My.Resources.SetClock
        btnFirmwareUpdate.Text = My.Resources.UpdateFirmware
        btnClearLock.Text = My.Resources.FactoryDefault
        btnExit.Text = My.Resources.CloseX
        dc = New DeviceConnection()
        ' The handler is removed in FormClosing, so the connection does not call back into a
        ' closed form.
        AddHandler dc.Connected, AddressOf dc_Connected
    End Sub

    Private Sub frmUZRadio_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            RemoveHandler dc.Connected, AddressOf dc_Connected

            dc.Close()
        Catch ex As Exception
            ' The method name comes from reflection, and the error is only shown, so closing still
            ' goes ahead.
            MsgBox(String.Format("{0}, Exception: {1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' This may be raised off the UI thread. It then re-posts itself with BeginInvoke and the same
    ''' flag, and runs again where InvokeRequired is false. The IsHandleCreated guard skips events
    ''' that arrive when there is no window handle to post to.
    ''' </summary>
    Sub dc_Connected(ByVal cd As Boolean)
        If Me.IsHandleCreated Then

            If chkConnection.InvokeRequired Then
                BeginInvoke(New DeviceConnection.Connect(AddressOf dc_Connected), cd)
            Else
                ' Lime marks a confirmed device and Yellow an open port still waiting.
                ' chkConnection_CheckedChanged reads the colour back as connection state.
                chkConnection.BackColor = If(cd, Color.Lime, Color.Yellow)
            End If
        End If
    End Sub

    Private Sub cboComPorts_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboComPorts.DropDown
        ' The list is rebuilt on each drop-down, so newly attached ports appear, and the BLE
        ' pseudo-entry always goes last.
        cboComPorts.Items.Clear()
        cboComPorts.Items.AddRange(SerialPort.GetPortNames())
        cboComPorts.Items.Add(BLEDevice)
    End Sub

    Private Sub chkConnection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConnection.CheckedChanged
        ' If a device was confirmed (Lime), it is told to leave programming mode before the port
        ' is changed or reopened.
        If dc.Open AndAlso chkConnection.BackColor = Color.Lime Then dc.endProgMode()

        ' The BLE entry stands in for the connection's own BLE port name.
        Dim tempPort As String = If(cboComPorts.Text = BLEDevice, DeviceConnection.BLE_PORT_NAME, cboComPorts.Text)

        ' Names shorter than four characters are rejected, and the combo falls back to the current
        ' port. For example, empty text (length 0) makes the combo show dc.PortName, while "COM3"
        ' (length 4) is accepted.
        If tempPort.Length >= 4 Then dc.PortName = tempPort Else cboComPorts.Text = dc.PortName

        ' Opening can fail, so the next lines read dc.Open back: Yellow when open and Red when
        ' closed. The box is then re-ticked or unticked to match, which raises this handler again
        ' only if Checked actually changes.
        dc.Open = chkConnection.Checked

        chkConnection.BackColor = If(dc.Open, Color.Yellow, Color.Red)
        chkConnection.Checked = dc.Open
    End Sub

    Private Sub btnPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPing.Click
        Dim SeriesDeviceType As Byte
        Dim deviceNumber As UInteger
        Dim sLog As String
        Dim hw, major, minor, build As Integer, fw = New Version
        ' Ping fills its arguments by reference. Only the serial number, firmware, build and
        ' hardware values are logged. For example, device number 255 shows as "FF", and version
        ' 1.2 with build 15 shows as "1.2-15".
        Dim ok = dc.ping(deviceNumber, SeriesDeviceType, hw, major, build, fw)

        sLog = String.Format("{0} {1}", Now.ToString("HH:mm:ss"), If(ok, My.Resources.ConnectionOK, My.Resources.ConnectionIsLost))
        If ok Then
            sLog &= String.Format("{0}{1}: {2}{3}{4}: {5}-{6}{7}", vbCrLf, My.Resources.SerialNumber, Hex(deviceNumber),
                   vbCrLf, My.Resources.Firmware, fw, build, vbCrLf)
            sLog &= String.Format("{0}: {1}", My.Resources.Hardware, hw)
        End If

        txtInfo.Text = sLog & vbCrLf & vbCrLf & txtInfo.Text
    End Sub

    Private Sub btnExitServiceMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitServiceMode.Click
        dc.endProgMode()
        txtInfo.Text = String.Format("{0:HH:mm:ss} {1}{2}{3}", Now, btnExitServiceMode.Text, vbCrLf, txtInfo.Text)
    End Sub

    Private Sub butReadEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadEvents.Click
        lstEvents.Items.Clear()
        ' Nothing counts as a failed read, while an empty list is still logged as OK.
        Dim evs = dc.cpb.ReadEvents()

        If evs IsNot Nothing Then
            txtInfo.Text = String.Format("{0:HH:mm:ss} {1} OK{2}{3}", Now, btnReadEvents.Text, vbCrLf, txtInfo.Text)
            lstEvents.Items.AddRange(evs.ToArray)
        Else
            txtInfo.Text = String.Format("{0:HH:mm:ss} {1} {2}{3}{4}", Now, btnReadEvents.Text, My.Resources.fail, vbCrLf, txtInfo.Text)
        End If
    End Sub

    Private Sub btnSetClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetClock.Click
        ' The device clock is set to this computer's local time.
        If dc.cpb.SetDateTime(Now) Then
            txtInfo.Text = String.Format("{0:HH:mm:ss} {1} OK{2}{3}", Now, btnSetClock.Text, vbCrLf, txtInfo.Text)
        Else
            txtInfo.Text = String.Format("{0:HH:mm:ss} {1} {2}{3}{4}", Now, btnSetClock.Text, My.Resources.fail, vbCrLf, txtInfo.Text)
        End If
    End Sub

    Private Sub btnFirmwareUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirmwareUpdate.Click
        diaOpenFile.InitialDirectory = String.Format("{0}\Firmware\RENVOTEC", My.Application.Info.DirectoryPath)
        diaOpenFile.Filter = "Firmware File|*.z00"

        If diaOpenFile.ShowDialog = DialogResult.OK Then
            lblFirmwareUpdate.Text = My.Resources.FirmwareUpdateProgress
            lblFirmwareUpdate.Visible = True
            pbW_Update.Visible = True
            Try
                ' The progress bar is handed to fwUpdate to show progress. On success, unticking
                ' the checkbox runs chkConnection_CheckedChanged, which closes the port. An
                ' exception is shown only in a message box, not in the log. The label and bar are
                ' hidden afterwards either way.
                If dc.fwUpdate(diaOpenFile.FileName, pbW_Update) Then
                    txtInfo.Text = String.Format("{0:HH:mm:ss} {1} OK{2}{3}", Now, btnFirmwareUpdate.Text, vbCrLf, txtInfo.Text)
                    MsgBox(String.Format("{0} - OK", btnFirmwareUpdate.Text))
                    chkConnection.Checked = False
                Else
                    txtInfo.Text = String.Format("{0:HH:mm:ss} {1} {2}{3}{4}", Now, My.Resources.FirmwareUpgradeFailed, My.Resources.fail, vbCrLf, txtInfo.Text)
                    MsgBox(My.Resources.FirmwareUpgradeFailed)
                End If
            Catch ex As Exception
                MsgBox(String.Format("{0}, {1}", My.Resources.FirmwareUpgradeFailed, ex.Message))
            End Try

            lblFirmwareUpdate.Visible = False
            pbW_Update.Visible = False
        End If
    End Sub

    Private Sub btnClearLock_Click(sender As Object, ByVal e As System.EventArgs) Handles btnClearLock.Click
        ' Button2 (No) is the default, so pressing Enter does not start the reset.
        If MessageBox.Show(String.Format("{0}{1}{2}{3}", My.Resources.ClearLockQuestion, vbCrLf, vbCrLf, My.Resources.ContinueQuestion),
                           OEM.SoftwareName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) _
                = Windows.Forms.DialogResult.Yes Then

            lblFirmwareUpdate.Text = My.Resources.ClearingLockWait
            lblFirmwareUpdate.Visible = True
            pbW_Update.Visible = True

            ' Two default files are sent in order: the project file to the MDM segment, then the
            ' RF file to the MDMRF segment. The second is sent only if the first returns enOK. The
            ' "1" or "2" in the failure text shows which step failed.
            If dc.cpb.RadioTransferSegmentFile(String.Format("{0}\DefaultProjectFile.bin", My.Application.Info.DirectoryPath),
                                               ClexPublic.cpb_mdm_segm_t.CPB_SEGM_MDM) _
               .ErrorCode <> ClexPublic.CpbError.enErr.enOK Then

                txtInfo.Text = String.Format("{0:HH:mm:ss} {1} 1{2}{3}", Now, My.Resources.SettingsTransferFailed, vbCrLf, txtInfo.Text)
                MessageBox.Show(String.Format("{0} 1", My.Resources.SettingsTransferFailed), OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf dc.cpb.RadioTransferSegmentFile(String.Format("{0}\DefaultRFFile.bin", My.Application.Info.DirectoryPath),
                                                   ClexPublic.cpb_mdm_segm_t.CPB_SEGM_MDMRF) _
                   .ErrorCode <> ClexPublic.CpbError.enErr.enOK Then
                txtInfo.Text = String.Format("{0:HH:mm:ss} {1} 2{2}{3}", Now, My.Resources.SettingsTransferFailed, vbCrLf, txtInfo.Text)
                MessageBox.Show(String.Format("{0} 2", My.Resources.SettingsTransferFailed), OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                txtInfo.Text = String.Format("{0:HH:mm:ss} {1} OK{2}{3}", Now, My.Resources.FactoryDefault, vbCrLf, txtInfo.Text)
                MessageBox.Show(String.Format("{0} - OK", My.Resources.FactoryDefault), OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            lblFirmwareUpdate.Visible = False
            pbW_Update.Visible = False
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ' The Alrevo flag picks which help topic opens.
        modFunkcii.ShowHelp(Me, If(Alrevo, "connecttodevicepxpsud", "connecttodevicepxp"))
    End Sub
End Class
