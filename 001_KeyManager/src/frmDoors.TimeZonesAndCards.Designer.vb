Partial Class frmDoors
    Inherits System.Windows.Forms.Form


    Friend WithEvents CheckMon2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTue2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckWed2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckThu2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFri2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSat2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSun2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHol2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents lblTZInfo As System.Windows.Forms.Label
    Friend WithEvents dgvExitDoors As System.Windows.Forms.DataGridView
    Friend WithEvents flpUserButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents TabPageCards As System.Windows.Forms.TabPage
    Friend WithEvents btnDeleteDoor As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckReadLockClock As System.Windows.Forms.CheckBox
    Friend WithEvents CheckClockAllLock As System.Windows.Forms.CheckBox
    Friend WithEvents lblConfigCard As System.Windows.Forms.Label
    Friend WithEvents CheckSetClock As System.Windows.Forms.CheckBox
    Friend WithEvents lblClearCard As System.Windows.Forms.Label
    Friend WithEvents lblClockCard As System.Windows.Forms.Label
    Friend WithEvents btnInitCard As System.Windows.Forms.Button
    Friend WithEvents btnConfigCard As System.Windows.Forms.Button
    Friend WithEvents btnClockCard As System.Windows.Forms.Button
    Friend WithEvents btnClearCard As System.Windows.Forms.Button
    Friend WithEvents lblInitCard As System.Windows.Forms.Label
    Friend WithEvents checkResetKeysCounters As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCardTime As System.Windows.Forms.CheckBox
    Friend WithEvents dtpCardDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCardTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMakeResetRFFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColRedBr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAddAlRoomInFloor As System.Windows.Forms.Button
    Friend WithEvents ComboDoors As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnClearClassic As System.Windows.Forms.Button
    Friend WithEvents flpDoorGroups As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnAllGroups As System.Windows.Forms.Button
    Friend WithEvents btnClearGroups As System.Windows.Forms.Button
    Friend WithEvents btnRestoreGroups As System.Windows.Forms.Button
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TmrClock As System.Windows.Forms.Timer

End Class
