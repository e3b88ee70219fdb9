<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCardPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardPrint))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.lblPrinter = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboPrinters = New System.Windows.Forms.ToolStripComboBox()
        Me.lblDesign = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboDesign = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbuttonZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.tsbuttonZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.PrintPreviewControl1 = New DocumentPrintPreviewControl()
        Me.tsMain.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPrinter, Me.tscomboPrinters, Me.lblDesign, Me.tscomboDesign, Me.tsbuttonZoomIn, Me.tsbuttonZoomOut, Me.btnPrint, Me.tsbHelp})
        Me.tsMain.Location = New System.Drawing.Point(3, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(575, 25)
        Me.tsMain.TabIndex = 0
        Me.tsMain.Text = "ToolStrip1"
        '
        'lblPrinter
        '
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(76, 22)
        Me.lblPrinter.Text = "Select printer"
        '
        'tscomboPrinters
        '
        Me.tscomboPrinters.Name = "tscomboPrinters"
        Me.tscomboPrinters.Size = New System.Drawing.Size(150, 25)
        '
        'lblDesign
        '
        Me.lblDesign.Name = "lblDesign"
        Me.lblDesign.Size = New System.Drawing.Size(76, 22)
        Me.lblDesign.Text = "Select design"
        '
        'tscomboDesign
        '
        Me.tscomboDesign.Name = "tscomboDesign"
        Me.tscomboDesign.Size = New System.Drawing.Size(121, 25)
        Me.tscomboDesign.Sorted = True
        '
        'tsbuttonZoomIn
        '
        Me.tsbuttonZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbuttonZoomIn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbuttonZoomIn.Image = CType(resources.GetObject("tsbuttonZoomIn.Image"), System.Drawing.Image)
        Me.tsbuttonZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbuttonZoomIn.Name = "tsbuttonZoomIn"
        Me.tsbuttonZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.tsbuttonZoomIn.Text = "+"
        '
        'tsbuttonZoomOut
        '
        Me.tsbuttonZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbuttonZoomOut.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbuttonZoomOut.Image = CType(resources.GetObject("tsbuttonZoomOut.Image"), System.Drawing.Image)
        Me.tsbuttonZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbuttonZoomOut.Name = "tsbuttonZoomOut"
        Me.tsbuttonZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.tsbuttonZoomOut.Text = "-"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(36, 22)
        Me.btnPrint.Text = "Print"
        '
        'tsbHelp
        '
        Me.tsbHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHelp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbHelp.ForeColor = System.Drawing.Color.Blue
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.Text = "?"
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PrintPreviewControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(805, 527)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(805, 552)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tsMain)
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Columns = 2
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Document = Me.PrintDocument1
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(805, 527)
        Me.PrintPreviewControl1.TabIndex = 0
        Me.PrintPreviewControl1.UseAntiAlias = True
        Me.PrintPreviewControl1.Zoom = 1.0R
        '
        'frmCardPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(805, 552)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCardPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents lblPrinter As ToolStripLabel
    Friend WithEvents tscomboPrinters As ToolStripComboBox
    Friend WithEvents lblDesign As ToolStripLabel
    Friend WithEvents tscomboDesign As ToolStripComboBox
    Friend WithEvents btnPrint As ToolStripButton
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents PrintPreviewControl1 As PrintPreviewControl
    Friend WithEvents tsbuttonZoomIn As ToolStripButton
    Friend WithEvents tsbuttonZoomOut As ToolStripButton
    Friend WithEvents tsbHelp As ToolStripButton
End Class
