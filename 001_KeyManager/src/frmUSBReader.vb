' Lets the user identify and reflash two families of lock devices: USB-attached readers and
' serial-attached locks. For the USB family, two USBConnection objects watch the normal and
' bootloader modes; their events call EnableControl, which picks the panel state and, in normal
' mode, has getProductVersion query the device. A flash writes the chosen file by running
' OfflineBootloader.exe. For the serial family, WMI device-change watchers call displayports,
' which finds the lock's COM port and writes its name into lblUlockCom; that label's TextChanged
' handler identifies the lock, and the upgrade button streams the file in 32-byte pages through
' ExchangeULockMessage. ProductCode, FwVersion and rowsModel are shared by both paths and hold
' whichever device was identified last.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.Threading
Imports CpbLib
Imports USBDevice

Public Class frmUSBReader

    ''' <summary>
    ''' Connection to a USB device in normal mode; getProductVersion and the reset command in
    ''' FirmwareUpdate go through it.
    ''' </summary>
    Private USBLock As USBConnection
    ''' <summary>
    ''' Connection to a USB device in bootloader mode; only its DeviceAttached state is read, to
    ''' pick the panel state and to take the product code from ComboModels.
    ''' </summary>
    Private USBLockBootloader As USBConnection
    ''' <summary>
    ''' Model rows whose ProductID matches the last identified device; their names are joined into
    ''' the device label.
    ''' </summary>
    Private rowsModel() As DataRow
    Private FwVersion As Version
    ''' <summary>
    ''' Product code of the last device identified by either path, or picked from ComboModels in
    ''' bootloader mode; it picks both the firmware list and the firmware folder.
    ''' </summary>
    Private ProductCode As Integer
    Private ReadOnly hexfileX As HexFile


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = My.Resources.ConnectToDevice
        btnFirmwareUpgrade.Text = My.Resources.UpdateFirmware
        lblFirmwareWarning.Text = My.Resources.FirmwareVersionWarning

        btnFirmwareUpgradeUlock.Text = My.Resources.UpdateFirmware
        lblFWVerULock.Text = My.Resources.NotDetected
        lblUlockCom.Text = My.Resources.NotDetected

        lblWarning.Text = My.Resources.FirmwareUpgradeWarning
        btnFactoryDefault.Text = My.Resources.ResetToFactoryDefault
        btnExit.Text = My.Resources.CloseX

    End Sub

    Private Sub frmUSBReader_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Models with ProductID 1 to 104 go to the USB combo and those above 104 to the
        ' serial-lock combo, so each model appears in exactly one list.
        ComboModels.DataSource = New BindingSource(New DataView(gdtDeviceModels, "(ProductID > 0) AND (ProductID < 105)", "Name", DataViewRowState.CurrentRows), Nothing)
        ComboModels.ValueMember = "RedBr"
        ComboModels.DisplayMember = "Name"

        ComboModelsULock.DataSource = New BindingSource(New DataView(gdtDeviceModels, "ProductID > 104", "Name", DataViewRowState.CurrentRows), Nothing)
        ComboModelsULock.ValueMember = "RedBr"
        ComboModelsULock.DisplayMember = "Name"

        ' Both connections share one handler, so any attach or detach just recomputes the panel
        ' state.
        USBLock = New USBConnection(63, 1240)
        AddHandler USBLock.USBEvent, AddressOf USBLockEventHandler

        USBLockBootloader = New USBConnection(60, 1240)
        AddHandler USBLockBootloader.USBEvent, AddressOf USBLockEventHandler

        ' Runs after both connections exist, since it reads DeviceAttached on each.
        EnableControl()

        AddHandler ComboModels.SelectedIndexChanged, AddressOf ComboModels_SelectedIndexChanged
        ' Called once by hand so the reader labels match the initial selection before any change
        ' event.
        ComboModels_SelectedIndexChanged(ComboModels, Nothing)

        ' Hooked before the first displayports call, so a lock already present at load is
        ' identified as soon as its port name reaches the label.
        AddHandler lblUlockCom.TextChanged, AddressOf lblUlockCom_TextChanged

        ' EventType 2 is device arrival and 3 is removal; both watchers feed w_EventArrived.
        ArrivalQuery = New WqlEventQuery("Select * from Win32_DeviceChangeEvent WHERE EventType = 2")
        ArrivalWatcher = New ManagementEventWatcher(ArrivalQuery)
        ArrivalWatcher.Start()

        RemovalQuery = New WqlEventQuery("Select * from Win32_DeviceChangeEvent WHERE EventType = 3")
        RemovalWatcher = New ManagementEventWatcher(RemovalQuery)
        RemovalWatcher.Start()

        displayports()

    End Sub


    Private Sub frmUSBReader_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Unhooked first, so a rescan still finishing cannot start a serial exchange while the
        ' form closes.
        RemoveHandler lblUlockCom.TextChanged, AddressOf lblUlockCom_TextChanged

        ArrivalWatcher.Stop()
        RemovalWatcher.Stop()

        RemoveHandler USBLock.USBEvent, AddressOf USBLockEventHandler
        USBLock.Dispose()
        USBLock = Nothing

        RemoveHandler USBLockBootloader.USBEvent, AddressOf USBLockEventHandler
        USBLockBootloader.Dispose()
        USBLockBootloader = Nothing

        RemoveHandler ComboModels.SelectedIndexChanged, AddressOf ComboModels_SelectedIndexChanged
    End Sub


    Private Sub btnFirmwareUpgrade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirmwareUpgrade.Click
        ' FirmwareUpdate blocks the UI thread until the external flasher exits, so the button
        ' stays disabled for the whole flash.
        btnFirmwareUpgrade.Enabled = False
        Cursor = Cursors.WaitCursor

        FirmwareUpdate()

        Cursor = Cursors.Default
        btnFirmwareUpgrade.Enabled = True
    End Sub


    ''' <summary>
    ''' Shows only the label named Reader plus the selected RedBr value; "Reader#" matches Reader
    ''' followed by exactly one digit, so only single-digit values can match.
    ''' </summary>
    Private Sub ComboModels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        For Each x As Label In flpFirmwareUpgrade.Controls.OfType(Of Label)()
            If CStr(x.Name) Like "Reader#" Then
                x.Visible = (CStr(x.Name) = CStr(String.Format("Reader{0}", CType(ComboModels.SelectedValue, Integer))))
            End If
        Next

    End Sub


    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "connecttodeviceoffline")
    End Sub


    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The connected flag is ignored; the state is re-read from both connections.
    ''' </summary>
    Public Sub USBLockEventHandler(ByVal sender As Object, ByVal connected As Boolean)
        EnableControl()
    End Sub


    ''' <summary>
    ''' Normal mode wins over bootloader mode: with normal mode the model is read from the device,
    ''' with bootloader mode the user picks it in ComboModels, and with neither the panel is
    ''' disabled.
    ''' </summary>
    Public Sub EnableControl()

        If USBLock.DeviceAttached Then

            flpFirmwareUpgrade.Enabled = True
            ComboModels.Visible = False
            lblFWVer.Visible = True
            getProductVersion()

        ElseIf USBLockBootloader.DeviceAttached Then

            flpFirmwareUpgrade.Enabled = True
            ComboModels.Visible = True
            lblFWVer.Visible = False

        Else

            flpFirmwareUpgrade.Enabled = False
            ComboModels.Visible = False
            lblFWVer.Visible = False

        End If

    End Sub


    Public Sub getProductVersion()
        Try

            ' A 65-byte report; only bytes 2 to 4 are set, the rest stay zero.
            Dim sendData(64) As Byte
            sendData(2) = &H4
            sendData(3) = &HA1
            sendData(4) = &HA5

            ' A Nothing reply is reported and ends the query, leaving the previous ProductCode and
            ' FwVersion in place.
            Dim replyData = USBLock.SendData(sendData, True, True, 0)

            If IsNothing(replyData) Then
                MsgBox(My.Resources.USBError0)
                Exit Sub
            End If

            ' Reply bytes 4, 5 and 6 give product code, major and minor; bytes 7 and 8 give the
            ' bootloader version shown below.
            ProductCode = replyData(4)

            rowsModel = gdtDeviceModels.Select(String.Format("ProductID = {0}", ProductCode))

            FwVersion = New Version(replyData(5), replyData(6))

            Dim DeviceNames As New List(Of String)

            For Each Row As DataRow In rowsModel
                DeviceNames.Add(Row("Name").ToString)
            Next Row

            For Each x As Label In flpFirmwareUpgrade.Controls.OfType(Of Label)()
                If CStr(x.Name) Like "Reader#" Then
                    ' Here labels are matched by Tag against the product code, unlike the name
                    ' match used for the combo.
                    x.Visible = (CInt(x.Tag) = ProductCode)
                End If
            Next

            lblFWVer.Text = String.Format("{0}: {1}", My.Resources.Device, Join(DeviceNames.ToArray, ", ")) &
                String.Format("{0}{1}: {2}", ControlChars.NewLine, My.Resources.Version, FwVersion) &
                String.Format("{0}Bootloader: {1}.{2}", ControlChars.NewLine, replyData(7), replyData(8))

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub


    Public Sub FirmwareUpdate()
        Try

            If USBLockBootloader.DeviceAttached Then
                ' Rows.Find searches by the table's primary key, so the selected RedBr value is
                ' used as that key to look up the model's ProductID.
                ProductCode = CInt(gdtDeviceModels.Rows.Find(CType(ComboModels.SelectedValue, Integer))("ProductID"))
            End If

            ' The dialog lists files of extension "ehx" for ProductCode; its selected text becomes
            ' the version part of the file name.
            With New frmFirmwaresList(ProductCode, "ehx")

                If Not .ShowDialog(Me) = DialogResult.OK Then
                    Exit Sub
                End If

                ' A device in normal mode gets a reset command first; one already in bootloader
                ' mode does not.
                If (USBLock.DeviceAttached) Then
                    Dim sendData(64) As Byte
                    sendData(2) = &H15
                    sendData(3) = &H12 'reset device

                    Dim replyData = USBLock.SendData(sendData, True, True, 0)
                    If IsNothing(replyData) Then
                        MsgBox(My.Resources.USBError0)
                        Exit Sub
                    End If
                End If

                ' Short pause after the reset before the flasher starts.
                Thread.Sleep(300)

                Dim p As New ProcessStartInfo
                p.FileName = String.Format("{0}\OfflineBootloader.exe", My.Application.Info.DirectoryPath)
                ' For product 7 and version 1.2 this gives "<app>\Firmware\7\p7_v1.2.ehx", quoted
                ' so paths with spaces stay one argument.
                p.Arguments = String.Format("""{0}\Firmware\{1}\p{2}_v{3}.ehx""", My.Application.Info.DirectoryPath, ProductCode, ProductCode, .listFirmwares.Text)

                ' Waits for the flasher to exit, so no other form event runs until the flash
                ' finishes.
                Dim proc = Process.Start(p)
                proc.WaitForInputIdle()
                proc.WaitForExit()

            End With

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

#Region "Serial Numbers"

    Private WithEvents ArrivalWatcher As ManagementEventWatcher

    Private WithEvents RemovalWatcher As ManagementEventWatcher

    Private ArrivalQuery, RemovalQuery As WqlEventQuery

    ''' <summary>
    ''' Any device arrival or removal, not just the lock's, triggers a full rescan; these events
    ''' come on a WMI thread.
    ''' </summary>
    Private Sub w_EventArrived(ByVal sender As Object, ByVal e As EventArrivedEventArgs) Handles ArrivalWatcher.EventArrived, RemovalWatcher.EventArrived
        displayports()
    End Sub

    ''' <summary>
    ''' Takes the first serial port whose PNPDeviceID contains the lock's VID/PID string; with no
    ''' match the label gets NotDetected.
    ''' </summary>
    Public Sub displayports()
        Try

            Dim fw = My.Resources.NotDetected

            Dim searcher As New ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_SerialPort")

            For Each queryObj As ManagementObject In searcher.Get()

                Try

                    ' The inner Try skips ports whose properties are missing or whose name has no
                    ' parentheses.
                    If queryObj.Properties("PNPDeviceID").Value.ToString.ToUpper.Contains("VID_04D8&PID_E774") Then
                        ' Takes the text between the first parentheses, e.g. "USB Serial Device
                        ' (COM5)" gives "COM5".
                        fw = queryObj.Properties("Name").Value.ToString.Split(New String() {"(", ")"}, StringSplitOptions.None)(1)
                        Exit For
                    End If

                Catch ex As Exception
                End Try
            Next

            ' BeginInvoke moves the label update onto the UI thread; assigning only on a change
            ' means lblUlockCom_TextChanged, which reopens the port and queries the lock, runs
            ' only when the port differs.
            BeginInvoke(New MethodInvoker(Sub()
                                              If lblUlockCom.Text <> fw Then
                                                  lblUlockCom.Text = fw
                                              End If
                                              flpUlock.Enabled = (lblUlockCom.Text <> My.Resources.NotDetected)
                                          End Sub))
        Catch ex As Exception
        End Try

    End Sub

#End Region

    Private Sub btnFirmwareUpgradeUlock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFirmwareUpgradeUlock.Click

        Try

            Dim versionInfo = CheckVersionUlock()
            If versionInfo Is Nothing Then
                Exit Sub
            End If

            ' versionInfo(1) is the lock's product code, so the dialog lists "xha" files for that
            ' product.
            With New frmFirmwaresList(versionInfo(1), "xha")
                If Not .ShowDialog(Me) = DialogResult.OK Then Exit Sub

                ' The folder uses ProductCode, set from versionInfo(1) when the lock was
                ' identified, and the file name uses versionInfo(1) directly.
                Dim datContent = System.IO.File.ReadAllBytes(String.Format("{0}\Firmware\{1}\p{2}_v{3}.xha", My.Application.Info.DirectoryPath, ProductCode, versionInfo(1), .listFirmwares.Text))
                ' The first 16 bytes are a header and the rest are 32-byte pages, e.g. 3216 bytes
                ' give (3216 - 16) / 32 = 100 pages.
                Dim totalPages As Integer = CInt((datContent.Length - 16) / 32)

                ' When the mode byte is 1, command 4 is sent and the version is read again after
                ' 1.5 s; the page count is not recomputed.
                If versionInfo(4) = 1 Then
                    ExchangeULockMessage(4, {}, 200)
                    Thread.Sleep(1500)
                    versionInfo = CheckVersionUlock()
                    If versionInfo Is Nothing Then
                        Exit Sub
                    End If
                End If

                ' Seven-byte start message: header bytes 4 to 6, the low two bytes of the page
                ' count in little-endian order, then header bytes 12 and 13.
                Dim data(6) As Byte

                Buffer.BlockCopy(datContent, 4, data, 0, 3)
                Buffer.BlockCopy(BitConverter.GetBytes(totalPages), 0, data, 3, 2)
                Buffer.BlockCopy(datContent, 12, data, 5, 2)

                Dim Result = ExchangeULockMessage(1, data, 200)
                If Result Is Nothing Then
                    Exit Sub
                End If

                ' Each page message is a 2-byte page index followed by the 32-byte page, e.g. page
                ' 3 is read from file offset 16 + 3 * 32 = 112.
                Dim NewData(33) As Byte
                pbUlock.Maximum = totalPages
                ' Any page that fails its exchange ends the upload with no completion message; the
                ' bar tops out at totalPages - 1.
                For i As Integer = 0 To totalPages - 1
                    lblFWProgress.Text = i.ToString
                    pbUlock.Value = i
                    Buffer.BlockCopy(BitConverter.GetBytes(i), 0, NewData, 0, 2)
                    Buffer.BlockCopy(datContent, 16 + i * 32, NewData, 2, 32)
                    Result = ExchangeULockMessage(2, NewData, 200)
                    If Result Is Nothing Then
                        Exit Sub
                    End If
                Next

                MessageBox.Show(My.Resources.FirmwareUpdateDone, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End With

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Command 5 with no data and a 2-second reply timeout.
    ''' </summary>
    Private Sub btnFactoryDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFactoryDefault.Click
        ExchangeULockMessage(5, {}, 2000)
    End Sub


    Private Sub lblUlockCom_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The lock has gone or moved, so the port it was on is closed; the next exchange opens the
        ' one now shown.
        If comPort.IsOpen Then comPort.Close()
        ' Enables the lock panel only while a port name is shown.
        flpUlock.Enabled = (lblUlockCom.Text <> My.Resources.NotDetected)

        If lblUlockCom.Text <> My.Resources.NotDetected Then

            Dim versionInfo = CheckVersionUlock()
            If versionInfo Is Nothing Then
                lblFWVerULock.Text = "?"
                Exit Sub
            End If

            ' Reply bytes 1 to 4 are product code, minor, major and mode; the mode picks the
            ' LockWorkMode resource shown last.
            ProductCode = versionInfo(1)
            rowsModel = gdtDeviceModels.Select(String.Format("ProductID = {0}", ProductCode))
            FwVersion = New Version(versionInfo(3), versionInfo(2))

            Dim DeviceNames As New List(Of String)

            For Each Row As DataRow In rowsModel
                DeviceNames.Add(Row("Name").ToString)
            Next Row

            For Each x As Label In flpUlock.Controls.OfType(Of Label)()
                ' Lock labels use two-digit names, matching product codes above 104, and are shown
                ' by Tag.
                If CStr(x.Name) Like "Reader##" Then
                    x.Visible = (CInt(x.Tag) = ProductCode)
                End If
            Next

            lblFWVerULock.Text = String.Format("{0}: {1}", My.Resources.Device, Join(DeviceNames.ToArray, ", ")) &
                String.Format("{0}{1}: {2}", ControlChars.NewLine, My.Resources.Version, FwVersion) &
                String.Format("{0}{1}", ControlChars.NewLine, My.Resources.ResourceManager.GetString(String.Format("LockWorkMode{0}", versionInfo(4))))

        End If
    End Sub

    ''' <summary>
    ''' Command 3 with no data; callers treat Nothing as no lock answering.
    ''' </summary>
    Public Function CheckVersionUlock() As Byte()
        Return ExchangeULockMessage(3, {}, 200)
    End Function

    ''' <summary>
    ''' Sends one framed command and returns the reply payload, or Nothing after showing a message
    ''' on any framing, command, error-code, CRC or port failure. The returned array starts with the
    ''' error code byte, always 0 here, so payload data begins at index 1.
    ''' </summary>
    Public Function ExchangeULockMessage(ByVal command As Byte, ByVal data() As Byte, ByVal receiveTimeout As Integer) As Byte()

        Try

            ' The port name is taken from lblUlockCom, so that label must hold a bare port name
            ' such as "COM5". The port stays open between calls until that label changes.
            If comPort Is Nothing OrElse Not comPort.IsOpen Then
                comPort.PortName = lblUlockCom.Text
                comPort.Open()
            End If

            ' The timeout applies to each ReadByte, so a silent lock fails after receiveTimeout
            ' ms, lands in the Catch and returns Nothing.
            comPort.ReadTimeout = receiveTimeout

            ' Frame layout is 0x55, length, command, data, two CRC bytes; with no data it is 5
            ' bytes: 0x55, 1, command, CRC, CRC.
            Dim sendData(data.Length + 4) As Byte
            sendData(0) = &H55
            ' The length counts the command byte plus data, not the start byte or CRC.
            sendData(1) = CByte(data.Length + 1)
            sendData(2) = command
            If data.Length > 0 Then
                Buffer.BlockCopy(data, 0, sendData, 3, data.Length)
            End If
            ' The CRC span starts at the length byte and its count, data.Length + 2, covers
            ' length, command and data; it is written into the last two bytes.
            Buffer.BlockCopy(modCRC.fnCRC(sendData, 1, sendData.Length - 3), 0, sendData, sendData.Length - 2, 2)

            ' Drops stale bytes so the reply read next belongs to this command.
            comPort.DiscardInBuffer()
            comPort.Write(sendData, 0, sendData.Length)

            ' The reply uses the same framing: start byte, length, then that many bytes of
            ' command, error code and payload, then two CRC bytes.
            Dim startByte As Byte = CByte(comPort.ReadByte())
            If startByte <> &H55 Then
                MsgBox(String.Format("Wrong start byte: {0}", startByte))
                Return Nothing
            End If

            Dim Length = comPort.ReadByte()

            ' The array holds the length byte at index 0 and the Length bytes after it, so the CRC
            ' is checked over length, command, error code and payload.
            Dim receiveData(Length) As Byte
            receiveData(0) = CByte(Length)
            For i As Integer = 1 To Length
                receiveData(i) = CByte(comPort.ReadByte())
            Next

            Dim rcv_command = receiveData(1)
            If command <> rcv_command Then
                MsgBox(String.Format("Wrong command: {0}", rcv_command))
                Return Nothing
            End If

            Dim rcv_errorCode = receiveData(2)
            If rcv_errorCode <> 0 Then
                MsgBox(String.Format("Received Error code: {0}", rcv_errorCode))
                Return Nothing
            End If

            ' BitConverter reads the two CRC bytes in the machine's byte order, the same order
            ' used to write the sent CRC.
            Dim rcv_Crc(1) As Byte
            rcv_Crc(0) = CByte(comPort.ReadByte())
            rcv_Crc(1) = CByte(comPort.ReadByte())
            Dim crc = BitConverter.ToUInt16(rcv_Crc, 0)

            Dim calc_crc = BitConverter.ToUInt16(modCRC.fnCRC(receiveData, 0, receiveData.Length), 0)
            If crc <> calc_crc Then
                MsgBox("CRC error")
                Return Nothing
            End If

            ' Copies from the error code onward, e.g. Length 5 gives [5, cmd, err, a, b, c] and
            ' returns [err, a, b, c].
            Dim dataContent(Length - 2) As Byte
            Buffer.BlockCopy(receiveData, 2, dataContent, 0, Length - 1)
            Return dataContent

        Catch
            MsgBox("Communication error")
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Turns itself off on its first tick, so each start gives a single tick.
    ''' </summary>
    Private Sub tmrFirmwareUpdate_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFirmwareUpdate.Tick
        tmrFirmwareUpdate.Enabled = False
    End Sub

End Class
