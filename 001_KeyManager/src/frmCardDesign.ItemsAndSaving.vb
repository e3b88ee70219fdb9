' Lets the user select items on the front and back card panels, nudge or delete them from the
' keyboard, and save the whole design to a file. SelectedControlType records which kind of item is
' selected, and one Selected* field per kind holds the item itself; every handler checks the type
' before it trusts that field. Each MouseDown handler stores the selection, enables only the
' toolstrips that fit that kind, and copies the item's settings into them. Saving runs
' fnSaveProject, then fnSaveDesignToTable to rebuild dtDesign, then fnSerializeDatatable, and
' finally writes the bytes to disk.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Partial Public Class frmCardDesign
    Inherits System.Windows.Forms.Form

#Region "design control"


#End Region


#Region " toolbox"


    ''' <summary>
    ''' Asks for confirmation, then resets the background of the selected item. A shaped panel goes
    ''' to White, while a free picture goes to Transparent. For any other selection type nothing
    ''' changes, and exceptions are swallowed.
    ''' </summary>
    Private Sub tsbuttonRemoveBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveBackgroundColor.Click
        Try
            ' Any answer other than Yes, including closing the box, leaves the colour untouched.
            If MsgBox(String.Format("{0} {1}?", My.Resources.RemoveBackcolorFrom, tsLabelControlName.Text), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            Select Case SelectedControlType
                Case ControlTypes.ShapedPanel
                    SelectedsPanel.BackColor = Color.White
                Case ControlTypes.FreePictureBox
                    SelectedFreePictureBox.BackColor = Color.Transparent
            End Select
        Catch
        End Try

    End Sub
#End Region

#Region "tab"

    ''' <summary>
    ''' Switching between front and back drops the current selection and disables every toolstrip,
    ''' so no item stays shown as selected from the other side.
    ''' </summary>
    Private Sub tabControlCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlCard.SelectedIndexChanged
        subClearItemPropertiesDisplay()
    End Sub

    ''' <summary>
    ''' A click on bare tab area, front or back, removes the highlight border and clears the
    ''' selection display.
    ''' </summary>
    Private Sub tabFront_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabFront.MouseDown, tabBack.MouseDown
        subClearSelectedItemBorder()
        subClearItemPropertiesDisplay()
    End Sub

#End Region

#Region " Keyboard move and delete "

    ''' <summary>
    ''' Delete goes to the delete handler whatever is selected. Any other key moves the selected
    ''' item by one pixel, and only arrow keys move it. Panels and an empty selection leave the key
    ''' unhandled.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim OBJ As Control
        Try
            Select Case e.KeyCode
                Case Keys.Delete
                    ' The delete handler is called directly, with no sender and no event args.
                    tsbuttonDeleteItem_Click(Nothing, Nothing)
                Case Else
                    Select Case SelectedControlType
                        Case ControlTypes.DataLabel : OBJ = SelectedDataLabel
                        Case ControlTypes.DateTimeLabel : OBJ = SelectedDateTimeLabel
                        Case ControlTypes.TextLabel : OBJ = SelectedTextLabel
                        Case ControlTypes.DataPictureBox : OBJ = SelectedDataPictureBox
                        Case ControlTypes.FreePictureBox : OBJ = SelectedFreePictureBox
                        ' ShapedPanel and NoControl exit here, before e.Handled is set, so the key
                        ' goes on to normal form processing.
                        Case Else
                            Exit Sub
                    End Select

                    ' Moves stay inside spanelFront's size, even for items on the back side. For
                    ' example, with a panel height of 200, an item at Top 179 and Height 20 moves
                    ' down to 180. At 180, 180 + 20 is not below 200, so Down does nothing more.
                    Select Case e.KeyCode

                        Case Keys.Up
                            If OBJ.Top > 0 Then
                                OBJ.Top -= 1
                            End If
                        Case Keys.Down
                            If OBJ.Top + OBJ.Height < spanelFront.Height Then
                                OBJ.Top += 1
                            End If
                        Case Keys.Left
                            If OBJ.Left > 0 Then
                                OBJ.Left -= 1
                            End If
                        Case Keys.Right
                            If OBJ.Left + OBJ.Width < spanelFront.Width Then
                                OBJ.Left += 1
                            End If
                    End Select
            End Select
            ' This is reached for Delete and for any key pressed while an item is selected. A
            ' non-arrow key with an item selected is therefore consumed without moving anything.
            e.Handled = True
        Catch
        End Try
    End Sub

#End Region

#Region " Data Label control"

    ''' <summary>
    ''' The same selection pattern is used by all five item MouseDown handlers. The old border is
    ''' cleared only when the selection changes to a different item. The type and reference are
    ''' stored, the toolstrips that fit this kind are enabled, and the item's current settings are
    ''' copied into the toolbar.
    ''' </summary>
    Private Sub DataLabel_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim datLabel As DataLabel
        Try
            datLabel = TryCast(sender, DataLabel)
            ' OrElse short-circuits, so Equals runs on SelectedDataLabel only when the type
            ' already says a data label is selected. A Nothing field from an earlier state is
            ' never called while the type differs.
            If SelectedControlType <> ControlTypes.DataLabel OrElse SelectedDataLabel.Equals(datLabel) = False Then
                subClearSelectedItemBorder()
            End If

            SelectedControlType = ControlTypes.DataLabel
            SelectedDataLabel = datLabel
            ' blnUpdateFont is False only while the toolbar is being filled from the clicked
            ' label, and is set back to True once every field is loaded.
            blnUpdateFont = False

            toolstripFont.Enabled = True
            toolstripControl.Enabled = True
            toolstripImage.Enabled = False
            ToolStripBasic.Enabled = True
            toolstripDateFormat.Enabled = False

            tscomboboxFontName.Text = datLabel.Font.Name
            tscomboboxFontSize.Text = datLabel.Font.Size.ToString
            tsButtonBold.Checked = datLabel.Font.Bold
            tsbuttonItalic.Checked = datLabel.Font.Italic
            tsButtonUnderline.Checked = datLabel.Font.Underline
            ' Only the three Top* alignments map to buttons. Any other TextAlign value leaves all
            ' three alignment buttons unchecked.
            tsButtonAlignLeft.Checked = datLabel.TextAlign = ContentAlignment.TopLeft
            tsbuttonAlignCenter.Checked = datLabel.TextAlign = ContentAlignment.TopCenter
            tsbuttonAlignRight.Checked = datLabel.TextAlign = ContentAlignment.TopRight
            btnFontColor.ForeColor = datLabel.ForeColor
            tstextLabelText.Text = datLabel.Text
            tsLabelControlName.Text = datLabel.DisplayText

            blnUpdateFont = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Hovering shows a single-line frame so the user can see which item is under the cursor.
    ''' </summary>
    Private Sub DataLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            CType(sender, DataLabel).BorderStyle = BorderStyle.FixedSingle
        Catch
        End Try
    End Sub

    Private Sub DataLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The frame is removed on leave unless this label is the current selection. The type
            ' check matters because the Selected* reference is not cleared when the selection type
            ' changes.
            If sender.Equals(SelectedDataLabel) = False OrElse SelectedControlType <> ControlTypes.DataLabel Then
                CType(sender, DataLabel).BorderStyle = BorderStyle.None
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "DateTimeLabel Properties"

    ''' <summary>
    ''' Works like the data label handler, but it also enables the date-format toolstrip and loads
    ''' the label's date settings into it.
    ''' </summary>
    Private Sub DateTimeLabel_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        Dim dateLabel As DateTimeLabel
        Try
            dateLabel = TryCast(sender, DateTimeLabel)
            If SelectedControlType <> ControlTypes.DateTimeLabel OrElse SelectedDateTimeLabel.Equals(dateLabel) = False Then
                subClearSelectedItemBorder()
            End If

            SelectedControlType = ControlTypes.DateTimeLabel
            SelectedDateTimeLabel = dateLabel
            blnUpdateFont = False

            toolstripFont.Enabled = True
            toolstripControl.Enabled = True
            toolstripImage.Enabled = False
            ToolStripBasic.Enabled = True
            toolstripDateFormat.Enabled = True

            tscomboboxFontName.Text = dateLabel.Font.Name
            tscomboboxFontSize.Text = dateLabel.Font.Size.ToString
            tsButtonBold.Checked = dateLabel.Font.Bold
            tsbuttonItalic.Checked = dateLabel.Font.Italic
            tsButtonUnderline.Checked = dateLabel.Font.Underline
            tsButtonAlignLeft.Checked = dateLabel.TextAlign = ContentAlignment.TopLeft
            tsbuttonAlignCenter.Checked = dateLabel.TextAlign = ContentAlignment.TopCenter
            tsbuttonAlignRight.Checked = dateLabel.TextAlign = ContentAlignment.TopRight
            btnFontColor.ForeColor = dateLabel.ForeColor
            tstextLabelText.Text = dateLabel.Text
            tsLabelControlName.Text = dateLabel.DisplayText
            ' DateTimeFormat is used directly as the combo's index, so it must be a valid position
            ' in that list. An out-of-range value raises, and the rest of the handler is skipped.
            tscomboDateTimeFormat.SelectedIndex = dateLabel.DateTimeFormat
            tscomboDate1.Text = dateLabel.DateFormat1
            tscomboDate2.Text = dateLabel.DateFormat2
            tscomboDate3.Text = dateLabel.DateFormat3
            ' The separator and the three part formats are copied as stored text; the combos are
            ' not checked against their item lists.
            tstextDateSeparator.Text = dateLabel.DateSeparator

            blnUpdateFont = True
        Catch
        End Try
    End Sub

    Private Sub DateTimeLabel_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CType(sender, DateTimeLabel).BorderStyle = BorderStyle.FixedSingle
        Catch
        End Try
    End Sub

    Private Sub DateTimeLabel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender.Equals(SelectedDateTimeLabel) = False OrElse SelectedControlType <> ControlTypes.DateTimeLabel Then
                CType(sender, DateTimeLabel).BorderStyle = BorderStyle.None
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "DataPictureBox Properties"

    ''' <summary>
    ''' Picture items enable the image toolstrip and disable the font toolstrip. No font fields are
    ''' loaded, so blnUpdateFont is not toggled here.
    ''' </summary>
    Private Sub DataPictureBox_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        Dim dataPict As DataPictureBox
        Try
            dataPict = TryCast(sender, DataPictureBox)
            If SelectedControlType <> ControlTypes.DataPictureBox OrElse SelectedDataPictureBox.Equals(dataPict) = False Then
                subClearSelectedItemBorder()
            End If

            SelectedControlType = ControlTypes.DataPictureBox
            SelectedDataPictureBox = dataPict

            toolstripFont.Enabled = False
            toolstripControl.Enabled = True
            toolstripImage.Enabled = True
            ToolStripBasic.Enabled = True
            toolstripDateFormat.Enabled = False

            tsLabelControlName.Text = dataPict.DisplayText
        Catch
        End Try
    End Sub


    Private Sub DataPictureBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CType(sender, DataPictureBox).BorderStyle = BorderStyle.FixedSingle
        Catch
        End Try
    End Sub

    Private Sub DataPictureBox_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender.Equals(SelectedDataPictureBox) = False OrElse SelectedControlType <> ControlTypes.DataPictureBox Then
                ' Picture boxes go back to Fixed3D rather than None, so an unselected picture
                ' keeps a sunken frame while labels show no frame.
                CType(sender, DataPictureBox).BorderStyle = BorderStyle.Fixed3D
            End If
        Catch
        End Try
    End Sub

#End Region

#Region " TextLabel Properties"

    ''' <summary>
    ''' Works the same as the data label handler, filling the font, alignment, colour and text
    ''' fields from the text label.
    ''' </summary>
    Private Sub TextLabel_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtLabel As TextLabel
        Try
            txtLabel = TryCast(sender, TextLabel)
            If SelectedControlType <> ControlTypes.TextLabel OrElse SelectedTextLabel.Equals(txtLabel) = False Then
                subClearSelectedItemBorder()
            End If

            SelectedControlType = ControlTypes.TextLabel
            SelectedTextLabel = txtLabel
            blnUpdateFont = False

            toolstripFont.Enabled = True
            toolstripControl.Enabled = True
            toolstripImage.Enabled = False
            ToolStripBasic.Enabled = True
            toolstripDateFormat.Enabled = False

            tscomboboxFontName.Text = txtLabel.Font.Name
            tscomboboxFontSize.Text = txtLabel.Font.Size.ToString
            tsButtonBold.Checked = txtLabel.Font.Bold
            tsbuttonItalic.Checked = txtLabel.Font.Italic
            tsButtonUnderline.Checked = txtLabel.Font.Underline
            tsButtonAlignLeft.Checked = txtLabel.TextAlign = ContentAlignment.TopLeft
            tsbuttonAlignCenter.Checked = txtLabel.TextAlign = ContentAlignment.TopCenter
            tsbuttonAlignRight.Checked = txtLabel.TextAlign = ContentAlignment.TopRight
            btnFontColor.ForeColor = txtLabel.ForeColor
            tstextLabelText.Text = txtLabel.Text
            tsLabelControlName.Text = txtLabel.DisplayText

            blnUpdateFont = True
        Catch
        End Try
    End Sub

    Private Sub TextLabel_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CType(sender, TextLabel).BorderStyle = BorderStyle.FixedSingle
        Catch
        End Try
    End Sub

    Private Sub TextLabel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender.Equals(SelectedTextLabel) = False OrElse SelectedControlType <> ControlTypes.TextLabel Then
                CType(sender, TextLabel).BorderStyle = BorderStyle.None
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "FreePicture Properties"

    ''' <summary>
    ''' Works the same as the data picture handler; only the stored type and reference differ.
    ''' </summary>
    Private Sub FreePictureBox_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        Dim FPic As FreePictureBox
        Try
            FPic = TryCast(sender, FreePictureBox)
            If SelectedControlType <> ControlTypes.FreePictureBox OrElse SelectedFreePictureBox.Equals(FPic) = False Then
                subClearSelectedItemBorder()
            End If
            SelectedControlType = ControlTypes.FreePictureBox
            SelectedFreePictureBox = FPic

            toolstripFont.Enabled = False
            toolstripControl.Enabled = True
            toolstripImage.Enabled = True
            ToolStripBasic.Enabled = True
            toolstripDateFormat.Enabled = False

            tsLabelControlName.Text = FPic.DisplayText
        Catch
        End Try
    End Sub

    Private Sub FreePictureBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            CType(sender, FreePictureBox).BorderStyle = BorderStyle.FixedSingle
        Catch
        End Try
    End Sub

    Private Sub FreePictureBox_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender.Equals(SelectedFreePictureBox) = False OrElse SelectedControlType <> ControlTypes.FreePictureBox Then
                CType(sender, FreePictureBox).BorderStyle = BorderStyle.Fixed3D
            End If
        Catch
        End Try
    End Sub

#End Region

#Region " ColorPanel Properites"

    ''' <summary>
    ''' A click on the background of either side selects that panel itself. Unlike the items, it
    ''' disables the basic toolstrip and enables the image toolstrip. Its border is set to black,
    ''' and its display name comes from Tag.
    ''' </summary>
    Private Sub spanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles spanelFront.MouseDown, spanelBack.MouseDown
        Dim spanel As ShapedPanel
        Try
            spanel = TryCast(sender, ShapedPanel)
            If SelectedControlType <> ControlTypes.ShapedPanel OrElse SelectedsPanel.Equals(spanel) = False Then
                subClearSelectedItemBorder()
            End If
            SelectedControlType = ControlTypes.ShapedPanel
            SelectedsPanel = spanel
            toolstripFont.Enabled = False
            toolstripControl.Enabled = True
            toolstripImage.Enabled = True
            ToolStripBasic.Enabled = False
            toolstripDateFormat.Enabled = False

            spanel.BorderColor = Color.Black
            ' Tag must be set on both panels; a Nothing Tag raises, and the catch leaves the name
            ' label unchanged.
            tsLabelControlName.Text = spanel.Tag.ToString()
        Catch
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Resets to an empty design. All item controls are removed from both panels and both
    ''' backgrounds go back to plain white. The saved file path is forgotten and every toolstrip is
    ''' disabled.
    ''' </summary>
    Private Sub subClearDesign()
        strProjectName = Nothing
        spanelFront.Controls.Clear()
        spanelBack.Controls.Clear()
        spanelFront.BackColor = Color.White
        spanelFront.BackgroundImage = Nothing
        spanelBack.BackColor = Color.White
        spanelBack.BackgroundImage = Nothing
        subClearItemPropertiesDisplay()
        toolstripControl.Enabled = False
        toolstripFont.Enabled = False
        toolstripImage.Enabled = False
        ToolStripBasic.Enabled = False
        toolstripDateFormat.Enabled = False
    End Sub

    ''' <summary>
    ''' Only the type is reset to NoControl; the Selected* references are kept. Handlers test the
    ''' type first, so those stale references are never treated as the current selection.
    ''' </summary>
    Private Sub subClearItemPropertiesDisplay()
        SelectedControlType = ControlTypes.NoControl
        toolstripControl.Enabled = False
        toolstripFont.Enabled = False
        toolstripImage.Enabled = False
        ToolStripBasic.Enabled = False
        toolstripDateFormat.Enabled = False
        tsLabelControlName.Text = Nothing
    End Sub

    ''' <summary>
    ''' Returns False if building the table fails, if serialization returns Nothing, or if the write
    ''' throws. strProjectName and the title bar change only after a successful write.
    ''' FileMode.Create overwrites any existing file at that path.
    ''' </summary>
    Private Function fnSaveProject(ByVal strFullPathFileName As String) As Boolean
        Dim SerializedDT() As Byte
        Try
            If fnSaveDesignToTable() = False Then
                Return False
            End If
            SerializedDT = fnSerializeDatatable(dtDesign)
            If SerializedDT Is Nothing Then
                Return False
            End If
            Using FS As New FileStream(strFullPathFileName, FileMode.Create)
                FS.Write(SerializedDT, 0, SerializedDT.Length)
            End Using
            strProjectName = strFullPathFileName
            Me.Text = String.Format("{0} - {1}", My.Resources.CardDesign, strProjectName)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' dtDesign is rebuilt from scratch on every save, so rows from an earlier save never carry
    ''' over. The column names and types set the layout of the saved table. The spelling "Lanscape"
    ''' is part of that layout.
    ''' </summary>
    Private Function fnSaveDesignToTable() As Boolean
        Dim dr As DataRow
        Try

            dtDesign = New DataTable
            dtDesign.Columns.Add("Name", Type.GetType("System.String"))
            dtDesign.Columns.Add("FrontSide", Type.GetType("System.Boolean"))
            dtDesign.Columns.Add("Left", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Top", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Width", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Height", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Tip", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("DataItem", Type.GetType("System.String"))
            dtDesign.Columns.Add("Text", Type.GetType("System.String"))
            dtDesign.Columns.Add("FontName", Type.GetType("System.String"))
            dtDesign.Columns.Add("FontSize", Type.GetType("System.Single"))
            dtDesign.Columns.Add("FontStyle", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("BackgroundImage", Type.GetType("System.Byte[]"))
            dtDesign.Columns.Add("TextAlign", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("FontForeColor", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Zorder", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("DisplayText", Type.GetType("System.String"))
            dtDesign.Columns.Add("Expand", Type.GetType("System.Boolean"))
            dtDesign.Columns.Add("BackColor", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Version", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("Lanscape", Type.GetType("System.Boolean"))
            dtDesign.Columns.Add("Duplex", Type.GetType("System.Boolean"))
            dtDesign.Columns.Add("DateTimeFormat", Type.GetType("System.Int32"))
            dtDesign.Columns.Add("DateSeparator", Type.GetType("System.String"))
            dtDesign.Columns.Add("DateFormat", Type.GetType("System.String"))

            ' The first row is a header named "Design" that holds settings for the whole card:
            ' format version 2, orientation and duplex. Tip is NoControl and Zorder is -1 so this
            ' row is not taken for an item. All other columns stay DBNull.
            dr = dtDesign.NewRow
            dr("Name") = "Design"
            dr("Version") = 2

            ' The card is landscape when the front panel is wider than it is tall. For example,
            ' 340x210 gives True, while a square panel gives False.
            dr("Lanscape") = spanelFront.Width > spanelFront.Height
            dr("Tip") = ControlTypes.NoControl
            ' Duplex is True only when the first entry of the sides combo is chosen. With no
            ' selection, SelectedIndex is -1 and the result is False.
            dr("Duplex") = tscomboSides.SelectedIndex = 0
            dr("Zorder") = -1
            dtDesign.Rows.Add(dr)

            ' The front panel is saved before the back, so rows run in this order: the header,
            ' then the front items, then the back items. A failure on either side makes the whole
            ' save fail.
            If fnSavePanelControlsToTable(spanelFront) = False Then
                Return False
            End If
            If fnSavePanelControlsToTable(spanelBack) = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Turns the table into a byte array with BinaryFormatter through an in-memory stream. It
    ''' returns Nothing on any error, which fnSaveProject checks before writing. ByRef has no effect
    ''' here because tableX is never reassigned.
    ''' </summary>
    Friend Function fnSerializeDatatable(ByRef tableX As DataTable) As Byte()
        Dim SerializedDT() As Byte
        Try

            Dim binary As New BinaryFormatter
            Using memory As New MemoryStream
                binary.Serialize(memory, tableX)
                binary = Nothing
                ' The bytes are copied out before the Using block disposes the stream.
                SerializedDT = memory.ToArray
            End Using

        Catch ex As Exception
            SerializedDT = Nothing
        Finally
            ' Runs on both the success path and the error path, after the formatter reference has
            ' been dropped.
            GC.Collect()
        End Try
        Return SerializedDT
    End Function


End Class
