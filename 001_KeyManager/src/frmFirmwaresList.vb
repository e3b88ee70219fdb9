' Lists the firmware versions found for one product code and file extension, and preselects the
' last file listed.
Imports System.IO
Imports System.Reflection

Public Class frmFirmwaresList

    Sub New(ByVal pcode As Integer, ByVal extension As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try

            Me.Text = My.Resources.UpdateFirmware

            ' For example, pcode 12 and extension "bin" search "<app folder>\Firmware\12\" for
            ' files such as "p12_v1.3.bin".
            Dim files() As String = Directory.GetFiles(String.Format("{0}\Firmware\{1}\", My.Application.Info.DirectoryPath, pcode), String.Format("p{0}_v*.{1}", pcode, extension), SearchOption.TopDirectoryOnly)

            For Each fajl As String In files
                ' Keeps the text after the last "v" in the full path and strips the extension, so
                ' "p12_v1.3.bin" shows as "1.3".
                listFirmwares.Items.Add(Replace(Split(fajl, "v").Last, String.Format(".{0}", extension), ""))
            Next

            btnSave.Text = My.Resources.Open
            btnSave.Enabled = (listFirmwares.Items.Count > 0)
            btnExit.Text = My.Resources.CancelX
            ' With no files this sets -1, meaning nothing is selected.
            listFirmwares.SelectedIndex = listFirmwares.Items.Count - 1

        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, If(Alrevo, "connecttodeviceofflinesud", "connecttodeviceoffline"))
    End Sub
End Class
