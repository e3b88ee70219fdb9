<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReadEventCard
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvEvents = New ADGV.AdvancedDataGridView()
        Me.colEventTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvent = New LookupComboBoxColumn()
        Me.colUser = New LookupComboBoxColumn()
        Me.colDetail1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCardID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblEventsCount = New System.Windows.Forms.Label()
        Me.lblEvents = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.lblDoor = New System.Windows.Forms.Label()
        Me.lblDoorFromCard = New System.Windows.Forms.Label()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnReadCard = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgvEvents, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEventsCount, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEvents, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDoor, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDoorFromCard, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.flpButtons, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(809, 509)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dgvEvents
        '
        Me.dgvEvents.AllowUserToAddRows = False
        Me.dgvEvents.AllowUserToDeleteRows = False
        Me.dgvEvents.BackgroundColor = System.Drawing.Color.White
        Me.dgvEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEventTime, Me.colEvent, Me.colUser, Me.colDetail1, Me.colCardID})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvEvents, 2)
        Me.dgvEvents.DefaultCellBehavior = CType(3, ADGV.ADGVColumnHeaderCellBehavior)
        Me.dgvEvents.DefaultDateTimeGrouping = CType(3, ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgvEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEvents.Location = New System.Drawing.Point(3, 47)
        Me.dgvEvents.Name = "dgvEvents"
        Me.dgvEvents.ReadOnly = True
        Me.dgvEvents.RowHeadersVisible = False
        Me.dgvEvents.Size = New System.Drawing.Size(803, 383)
        Me.dgvEvents.TabIndex = 66
        '
        'colEventTime
        '
        Me.colEventTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colEventTime.DataPropertyName = "EventTime"
        DataGridViewCellStyle1.Format = "yyyy.MM.dd HH:mm:ss"
        Me.colEventTime.DefaultCellStyle = DataGridViewCellStyle1
        Me.colEventTime.HeaderText = "colEventTime"
        Me.colEventTime.MinimumWidth = 22
        Me.colEventTime.Name = "colEventTime"
        Me.colEventTime.ReadOnly = True
        Me.colEventTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colEventTime.Width = 140
        '
        'colEvent
        '
        Me.colEvent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEvent.DataPropertyName = "Event"
        Me.colEvent.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colEvent.HeaderText = "colEvent"
        Me.colEvent.MinimumWidth = 22
        Me.colEvent.Name = "colEvent"
        Me.colEvent.ReadOnly = True
        Me.colEvent.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colEvent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colUser
        '
        Me.colUser.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUser.DataPropertyName = "UserX"
        Me.colUser.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colUser.HeaderText = "colUser"
        Me.colUser.MinimumWidth = 22
        Me.colUser.Name = "colUser"
        Me.colUser.ReadOnly = True
        Me.colUser.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colUser.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colDetail1
        '
        Me.colDetail1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDetail1.DataPropertyName = "Detail1"
        Me.colDetail1.HeaderText = "colDetail1"
        Me.colDetail1.MinimumWidth = 22
        Me.colDetail1.Name = "colDetail1"
        Me.colDetail1.ReadOnly = True
        Me.colDetail1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colDetail1.Visible = False
        '
        'colCardID
        '
        Me.colCardID.DataPropertyName = "CardID"
        Me.colCardID.HeaderText = "colCardID"
        Me.colCardID.MinimumWidth = 22
        Me.colCardID.Name = "colCardID"
        Me.colCardID.ReadOnly = True
        Me.colCardID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colCardID.Width = 140
        '
        'lblEventsCount
        '
        Me.lblEventsCount.AutoSize = True
        Me.lblEventsCount.Location = New System.Drawing.Point(72, 25)
        Me.lblEventsCount.Margin = New System.Windows.Forms.Padding(3)
        Me.lblEventsCount.Name = "lblEventsCount"
        Me.lblEventsCount.Size = New System.Drawing.Size(97, 16)
        Me.lblEventsCount.TabIndex = 61
        Me.lblEventsCount.Text = "lblEventsCount"
        '
        'lblEvents
        '
        Me.lblEvents.AutoSize = True
        Me.lblEvents.Location = New System.Drawing.Point(3, 25)
        Me.lblEvents.Margin = New System.Windows.Forms.Padding(3)
        Me.lblEvents.Name = "lblEvents"
        Me.lblEvents.Size = New System.Drawing.Size(63, 16)
        Me.lblEvents.TabIndex = 60
        Me.lblEvents.Text = "lblEvents"
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(7, 465)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 55
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'lblDoor
        '
        Me.lblDoor.AutoSize = True
        Me.lblDoor.Location = New System.Drawing.Point(3, 3)
        Me.lblDoor.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDoor.Name = "lblDoor"
        Me.lblDoor.Size = New System.Drawing.Size(52, 16)
        Me.lblDoor.TabIndex = 57
        Me.lblDoor.Text = "lblDoor"
        '
        'lblDoorFromCard
        '
        Me.lblDoorFromCard.AutoSize = True
        Me.lblDoorFromCard.Location = New System.Drawing.Point(72, 3)
        Me.lblDoorFromCard.Margin = New System.Windows.Forms.Padding(3)
        Me.lblDoorFromCard.Name = "lblDoorFromCard"
        Me.lblDoorFromCard.Size = New System.Drawing.Size(112, 16)
        Me.lblDoorFromCard.TabIndex = 58
        Me.lblDoorFromCard.Text = "lblDoorFromCard"
        '
        'flpButtons
        '
        Me.flpButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpButtons.AutoSize = True
        Me.flpButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpButtons.Controls.Add(Me.btnExit)
        Me.flpButtons.Controls.Add(Me.btnReadCard)
        Me.flpButtons.Location = New System.Drawing.Point(629, 437)
        Me.flpButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.flpButtons.Size = New System.Drawing.Size(176, 68)
        Me.flpButtons.TabIndex = 59
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(114, 5)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 50
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnReadCard
        '
        Me.btnReadCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadCard.AutoSize = True
        Me.btnReadCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReadCard.Image = My.Resources.Resources.imgEventCollectCard
        Me.btnReadCard.Location = New System.Drawing.Point(5, 5)
        Me.btnReadCard.Margin = New System.Windows.Forms.Padding(5)
        Me.btnReadCard.Name = "btnReadCard"
        Me.btnReadCard.Size = New System.Drawing.Size(99, 58)
        Me.btnReadCard.TabIndex = 56
        Me.btnReadCard.Text = "btnReadCard"
        Me.btnReadCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReadCard.UseVisualStyleBackColor = False
        '
        'frmReadEventCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(809, 514)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReadEventCard"
        Me.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmReadEventCard"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents lblDoor As Label
    Friend WithEvents btnReadCard As Button
    Friend WithEvents lblDoorFromCard As Label
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents lblEventsCount As Label
    Friend WithEvents lblEvents As Label
    Friend WithEvents dgvEvents As ADGV.AdvancedDataGridView
    Friend WithEvents colEventTime As DataGridViewTextBoxColumn
    Friend WithEvents colEvent As DataGridViewComboBoxColumn
    Friend WithEvents colUser As DataGridViewComboBoxColumn
    Friend WithEvents colDetail1 As DataGridViewTextBoxColumn
    Friend WithEvents colCardID As DataGridViewTextBoxColumn
End Class
