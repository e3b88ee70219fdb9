<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardDesign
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

    Friend WithEvents menuMain As MenuStrip
    Friend WithEvents tabControlCard As TabControl
    Friend WithEvents tabFront As TabPage
    Friend WithEvents tabBack As TabPage
    Friend WithEvents spanelFront As ShapedPanel
    Friend WithEvents spanelBack As ShapedPanel
    Friend WithEvents dialogSaveFile As SaveFileDialog
    Friend WithEvents dialogOpenFile As OpenFileDialog
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents toolstripFont As ToolStrip
    Friend WithEvents tscomboboxFontName As ToolStripComboBox
    Friend WithEvents tscomboboxFontSize As ToolStripComboBox
    Friend WithEvents tsButtonBold As ToolStripButton
    Friend WithEvents tsbuttonItalic As ToolStripButton
    Friend WithEvents tsButtonUnderline As ToolStripButton
    Friend WithEvents tsButtonAlignLeft As ToolStripButton
    Friend WithEvents tsbuttonAlignCenter As ToolStripButton
    Friend WithEvents tsbuttonAlignRight As ToolStripButton
    Friend WithEvents btnFontColor As ToolStripButton
    Friend WithEvents tstextLabelText As ToolStripTextBox
    Friend WithEvents dialogFontColor As ColorDialog
    Friend WithEvents toolstripControl As ToolStrip
    Friend WithEvents tsLabelControlName As ToolStripLabel
    Friend WithEvents lblSelectedItem As ToolStripLabel
    Friend WithEvents toolstripImage As ToolStrip
    Friend WithEvents btnLoadPic As ToolStripButton
    Friend WithEvents dialogOpenPicture As OpenFileDialog
    Friend WithEvents btnBackgroundColor As ToolStripButton
    Friend WithEvents ToolStripBasic As ToolStrip
    Friend WithEvents btnDeleteItem As ToolStripButton
    Friend WithEvents btnBringToFront As ToolStripButton
    Friend WithEvents btnSendToBack As ToolStripButton
    Friend WithEvents toolstripPrinter As ToolStrip
    Friend WithEvents lblPrinter As ToolStripLabel
    Friend WithEvents tscomboPrinters As ToolStripComboBox
    Friend WithEvents btnPageOrientation As ToolStripButton
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents tscomboSides As ToolStripComboBox
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents btnRemoveImage As ToolStripButton
    Friend WithEvents btnRemoveBackgroundColor As ToolStripButton
    Friend WithEvents toolstripAddItems As ToolStrip
    Friend WithEvents btnAddDatabaseItem As ToolStripDropDownButton
    Friend WithEvents tsmiUserName As ToolStripMenuItem
    Friend WithEvents tsmiDepartment As ToolStripMenuItem
    Friend WithEvents tsmiStart As ToolStripMenuItem
    Friend WithEvents tsmiEnd As ToolStripMenuItem
    Friend WithEvents tsmiEmployeeID As ToolStripMenuItem
    Friend WithEvents tsmiCardID As ToolStripMenuItem
    Friend WithEvents tsmiDetail1 As ToolStripMenuItem
    Friend WithEvents tsmiDetail2 As ToolStripMenuItem
    Friend WithEvents tsmiDetail3 As ToolStripMenuItem
    Friend WithEvents tsmiDetail4 As ToolStripMenuItem
    Friend WithEvents tsmiDetail5 As ToolStripMenuItem
    Friend WithEvents btnUserImage As ToolStripButton
    Friend WithEvents btnTextField As ToolStripButton
    Friend WithEvents btnImage As ToolStripButton
    Friend WithEvents btnPageSetup As ToolStripButton
    Friend WithEvents btnPrintPreview As ToolStripButton
    Friend WithEvents tsmiFile As ToolStripMenuItem
    Friend WithEvents tsmiNew As ToolStripMenuItem
    Friend WithEvents tsmiOpen As ToolStripMenuItem
    Friend WithEvents toolStripSeparator As ToolStripSeparator
    Friend WithEvents tsmiSave As ToolStripMenuItem
    Friend WithEvents tsmiSaveAs As ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsmiPrintPreview As ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As ToolStripSeparator
    Friend WithEvents lblAdd As ToolStripLabel
    Friend WithEvents lblImage As ToolStripLabel
    Friend WithEvents lblFillColor As ToolStripLabel
    Friend WithEvents lblItem As ToolStripLabel
    Friend WithEvents lblTextProperties As ToolStripLabel
    Friend WithEvents lblPrinting As ToolStripLabel
    Friend WithEvents toolstripDateFormat As ToolStrip
    Friend WithEvents lblDateFormat As ToolStripLabel
    Friend WithEvents tscomboDate2 As ToolStripComboBox
    Friend WithEvents tscomboDate1 As ToolStripComboBox
    Friend WithEvents tscomboDate3 As ToolStripComboBox
    Friend WithEvents tscomboDateTimeFormat As ToolStripComboBox
    Friend WithEvents tstextDateSeparator As ToolStripTextBox
    Friend WithEvents tslabeltDateSeparator As ToolStripLabel
    Friend WithEvents TsmiHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiExit As ToolStripMenuItem
    Friend WithEvents tsmiDetail6 As ToolStripMenuItem
    Friend WithEvents tsmiCardDetail As ToolStripMenuItem

    Private Const CardLong As Double = 86
    Private Const CardShort As Double = 55.5
    Private ScreenX_ppmm As Double
    Private ScreenY_ppmm As Double
    Private intCardWidhtScreen As Integer
    Private intCardHeightScreen As Integer
    Private strProjectName As String
    Private dtDesign As DataTable
    Private ReadOnly SelectedLabel As Label
    Private ReadOnly SelectedPic As PictureBox
    Private ReadOnly SelectedPanel As Panel
    Private SelectedsPanel As ShapedPanel
    Private SelectedDataLabel As DataLabel
    Private SelectedDataPictureBox As DataPictureBox
    Private SelectedTextLabel As TextLabel
    Private SelectedFreePictureBox As FreePictureBox
    Private SelectedDateTimeLabel As DateTimeLabel
    Private Duplex As Boolean
    Private Landscape As Boolean
    Private PageToPrint As Integer
    Private TotalPages As Integer
    Private InitPrinter As String
    Private InitProject As String
End Class
