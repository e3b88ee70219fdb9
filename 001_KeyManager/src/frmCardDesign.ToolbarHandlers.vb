' Handles the card designer's toolbar and menu commands: saving or starting a project, placing
' items on the front or back card panel, editing, reordering and deleting them, and previewing the
' print. Items are data labels, date labels, photo boxes, free text fields and free images. Each
' new item goes into spanelFront or spanelBack according to the selected tab. Its name is the
' button or menu Tag plus that tab's name, so duplicates can be found with Controls.ContainsKey.
' It is then wired to its mouse handlers and selected by calling its MouseDown handler directly.
' Editing handlers act on whichever control SelectedControlType and the matching Selected field
' identify, and blnUpdateFont gates the date format handlers while a new item is being selected.
Imports DesktopReader
Imports System.Drawing.Printing

Partial Public Class frmCardDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the design under a new file name, with the dialog starting in the templates folder.
    ''' The folder is created first so the dialog has an existing folder to open in. Cancelling
    ''' leaves everything untouched. A False result from fnSaveProject only shows an error with the
    ''' path; it does not retry.
    ''' </summary>
    Private Sub tsmiSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveAs.Click
        Try
            If Not IO.Directory.Exists(strTemplatiesDir) Then
                IO.Directory.CreateDirectory(strTemplatiesDir)
            End If
            dialogSaveFile.InitialDirectory = strTemplatiesDir
            ' OverwritePrompt makes the dialog ask before replacing an existing file, so
            ' fnSaveProject is only reached for a name the user confirmed.
            dialogSaveFile.OverwritePrompt = True
            If dialogSaveFile.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            If fnSaveProject(dialogSaveFile.FileName) = False Then
                MsgBox(My.Resources.ErrorSavingProject & " " & dialogSaveFile.FileName)
            End If
        Catch ex As Exception
            ' Exceptions, such as a folder that cannot be created, end up here; the message starts
            ' with the current method's name so the user can tell which command failed.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts an empty design. The save prompt appears only when strProjectName is set; answering
    ''' No discards the work. If saving fails, the user gets a second choice, and only a Yes to
    ''' continuing reaches subClearDesign.
    ''' </summary>
    Private Sub tsmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiNew.Click
        If Not strProjectName Is Nothing Then
            If MsgBox(My.Resources.SaveExistingProject, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'Save project
                If Not fnSaveProject(strProjectName) Then
                    If MsgBox(My.Resources.CurrentWorkNotSaved & vbNewLine & vbNewLine & My.Resources.ContinueWithNewProject, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        subClearDesign()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it is attached elsewhere. The sender is expected to be a
    ''' ToolStripMenuItem whose Tag holds the data item key and whose Text is the caption. Each data
    ''' item may appear once per side, e.g. Tag "ValidStart" on tabFront gives
    ''' "ValidStart_tabFront". If sender is not a menu item, TryCast yields Nothing and the
    ''' resulting exception is reported by the Catch.
    ''' </summary>
    Private Sub tsmiAddUserItem_Click(sender As Object, e As EventArgs)
        Try

            'Text Labels - Start
            Dim tsmiCurrent As System.Windows.Forms.ToolStripMenuItem = TryCast(sender, System.Windows.Forms.ToolStripMenuItem)
            Dim strLocalControlName As String = tsmiCurrent.Tag.ToString & "_" & tabControlCard.SelectedTab.Name
            ' Both panels are searched, but the tab name in the key already makes front and back
            ' names differ, so a match is in effect a copy on the current side.
            If spanelFront.Controls.ContainsKey(strLocalControlName) OrElse spanelBack.Controls.ContainsKey(strLocalControlName) Then
                MsgBox("Item already exists!") : Exit Sub
            End If

            Select Case tsmiCurrent.Tag.ToString
                ' Tags ValidStart and ValidEnd get a date label with its own format properties;
                ' every other tag gets a plain data label.
                Case "ValidStart", "ValidEnd"
                    'datetime label
                    Dim dtLabel As New DateTimeLabel With {.Name = strLocalControlName, .Text = Format(Now, "dd/MM/yyyy"), .AutoSize = True}
                    dtLabel.Left = 20
                    dtLabel.Top = 20
                    dtLabel.BackColor = Color.Transparent
                    ' FrontSide is set to match the panel the label is added to, so the flag and
                    ' the panel always agree.
                    If tabControlCard.SelectedTab.Name = "tabFront" Then
                        dtLabel.FrontSide = True
                        spanelFront.Controls.Add(dtLabel)
                    Else
                        dtLabel.FrontSide = False
                        spanelBack.Controls.Add(dtLabel)
                    End If
                    ' Sized once it is on its side, in that side's font.
                    dtLabel.Refresh()
                    ' Turning AutoSize off after the refresh keeps the height it produced while
                    ' the width is fixed to intCardHeightScreen.
                    dtLabel.AutoSize = False
                    dtLabel.Width = intCardHeightScreen
                    dtLabel.BringToFront()
                    ' DisplayText keeps the menu caption as the item's name for the user, while
                    ' DataItem keeps the Tag key that says which data the label stands for.
                    dtLabel.DisplayText = tsmiCurrent.Text
                    dtLabel.DataItem = tsmiCurrent.Tag.ToString

                    'Date time control properties
                    dtLabel.DateFormat1 = "dd"
                    dtLabel.DateFormat2 = "MM"
                    dtLabel.DateFormat3 = "yyyy"
                    dtLabel.DateSeparator = "/"
                    ' 0 is the date-only choice in tscomboDateTimeFormat_SelectedIndexChanged,
                    ' where 1 appends the time and 2 puts it first.
                    dtLabel.DateTimeFormat = 0

                    'Attach event handlers
                    AddHandler dtLabel.MouseDown, AddressOf DateTimeLabel_MouseDown
                    AddHandler dtLabel.MouseEnter, AddressOf DateTimeLabel_MouseEnter
                    AddHandler dtLabel.MouseLeave, AddressOf DateTimeLabel_MouseLeave
                    Dim dtMove As New ControlMoveRersize(dtLabel)
                    ' The MouseDown handler is called directly to make the new label the selected
                    ' item. blnUpdateFont is False during the call, so toolbar change events it
                    ' raises, such as the date format handlers below, do not write toolbar values
                    ' back onto the label. It is restored right after.
                    blnUpdateFont = False
                    DateTimeLabel_MouseDown(dtLabel, Nothing) 'Set control as selected
                    blnUpdateFont = True
                    ' Clears the border of the previously selected item before giving the new
                    ' label a single border, so only the new item looks selected.
                    subClearSelectedItemBorder()
                    dtLabel.BorderStyle = BorderStyle.FixedSingle
                Case Else
                    'Data Label
                    Dim sLabel As New DataLabel With {.Name = strLocalControlName, .Text = tsmiCurrent.Text}
                    sLabel.AutoSize = True
                    sLabel.Left = 20
                    sLabel.Top = 20
                    sLabel.BackColor = Color.Transparent
                    If tabControlCard.SelectedTab.Name = "tabFront" Then
                        sLabel.FrontSide = True
                        spanelFront.Controls.Add(sLabel)
                    Else
                        sLabel.FrontSide = False
                        spanelBack.Controls.Add(sLabel)
                    End If
                    ' Sized once it is on its side, in that side's font.
                    sLabel.Refresh()
                    sLabel.AutoSize = False
                    sLabel.Width = intCardHeightScreen
                    sLabel.BringToFront()
                    sLabel.DisplayText = tsmiCurrent.Text
                    sLabel.DataItem = tsmiCurrent.Tag.ToString

                    'Attach event handlers
                    AddHandler sLabel.MouseDown, AddressOf DataLabel_MouseDown
                    AddHandler sLabel.MouseEnter, AddressOf DataLabel_MouseEnter
                    AddHandler sLabel.MouseLeave, AddressOf DataLabel_MouseLeave
                    Dim sMove As New ControlMoveRersize(sLabel)
                    blnUpdateFont = False
                    ' Same selection sequence as for the date label, with the data label handlers.
                    DataLabel_MouseDown(sLabel, Nothing) 'Set control as selected
                    blnUpdateFont = True
                    subClearSelectedItemBorder()
                    sLabel.BorderStyle = BorderStyle.FixedSingle
            End Select
            'Text Labels -End

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & " ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the card holder's photo box, at most one per side since its name is the button Tag plus
    ''' the tab name. The base size 124 by 148 is scaled by FaktorNaZgolemuvanje and rounded by
    ''' CInt; e.g. a factor of 1.5 gives 186 by 222.
    ''' </summary>
    Private Sub tsbuttonUserImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserImage.Click
        Try
            If spanelFront.Controls.ContainsKey(btnUserImage.Tag.ToString & "_" & tabControlCard.SelectedTab.Name) OrElse spanelBack.Controls.ContainsKey(btnUserImage.Tag.ToString & "_" & tabControlCard.SelectedTab.Name) Then
                MsgBox(My.Resources.ItemAlreadyExists) : Exit Sub
            End If
            Dim pbox As New DataPictureBox
            pbox.Name = btnUserImage.Tag.ToString & "_" & tabControlCard.SelectedTab.Name
            pbox.Width = CInt(CDbl(124) * FaktorNaZgolemuvanje)
            pbox.Height = CInt(CDbl(148) * FaktorNaZgolemuvanje)
            pbox.Left = 20
            pbox.Top = 20
            pbox.BackColor = Color.Transparent
            pbox.DisplayText = btnUserImage.Text
            pbox.BackgroundImageLayout = ImageLayout.Stretch
            ' The default resource image is shown, stretched to the box, so the box is visible on
            ' the card before any data is bound.
            pbox.BackgroundImage = My.Resources.imgUserPic 'Load default Image
            If tabControlCard.SelectedTab.Name = "tabFront" Then
                pbox.FrontSide = True
                spanelFront.Controls.Add(pbox)
            Else
                pbox.FrontSide = False
                spanelBack.Controls.Add(pbox)
            End If
            pbox.BringToFront()
            ' Uses DataPictureMoveResize, whereas every other item type here uses
            ' ControlMoveRersize.
            Dim pboxResize As New DataPictureMoveResize(pbox)
            AddHandler pbox.MouseDown, AddressOf DataPictureBox_MouseDown
            AddHandler pbox.MouseEnter, AddressOf DataPictureBox_MouseEnter
            AddHandler pbox.MouseLeave, AddressOf DataPictureBox_MouseLeave
            ' Selects the new box without a blnUpdateFont guard; SelectedDataPictureBox is also
            ' set directly, and the border is Fixed3D rather than the labels' FixedSingle.
            DataPictureBox_MouseDown(pbox, Nothing)
            SelectedDataPictureBox = pbox
            pbox.BorderStyle = BorderStyle.Fixed3D
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a free text field named with Tag, tab name and the first index from 0 to 29 used on
    ''' neither panel. When all 30 are taken, the limit message is shown and nothing is added. With
    ''' indexes 0 and 2 present, index 1 is chosen, so gaps left by deleted fields are reused.
    ''' </summary>
    Private Sub tsbuttonfreetext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextField.Click
        Try
            'SET A FIXED NUMBER FOR THIS CONTROL SO WE DON'T HAVE TO CHECK ALL CONTROLSIN THE FOR LOOP - PERFORMANCE GAIN
            Dim strControlName As String = btnTextField.Tag.ToString & "_" & tabControlCard.SelectedTab.Name
            Dim counterTextButton As Integer
            ' The loop runs to 30 so that reaching 30 means every index from 0 to 29 was in use.
            For counterTextButton = 0 To 30
                If counterTextButton = 30 Then
                    MsgBox(My.Resources.LimitFields) : Exit Sub
                End If
                If Not spanelFront.Controls.ContainsKey(strControlName & counterTextButton.ToString) AndAlso Not spanelBack.Controls.ContainsKey(strControlName & counterTextButton.ToString) Then
                    ' After Exit For, counterTextButton still holds the chosen index, which is
                    ' reused below in the display name.
                    strControlName &= counterTextButton.ToString : Exit For
                End If
            Next

            Dim textLabel As New TextLabel With {.Name = strControlName, .Text = My.Resources.EnterTextHere}
            textLabel.AutoSize = True
            textLabel.Left = 20
            textLabel.Top = 20
            textLabel.BackColor = Color.Transparent
            If tabControlCard.SelectedTab.Name = "tabFront" Then
                ' The index forms the user-facing name, e.g. the FrontTextField resource followed
                ' by " 2".
                textLabel.DisplayText = My.Resources.FrontTextField & " " & counterTextButton
                textLabel.FrontSide = True
                spanelFront.Controls.Add(textLabel)
            Else
                textLabel.DisplayText = My.Resources.BackTextField & " " & counterTextButton
                textLabel.FrontSide = False
                spanelBack.Controls.Add(textLabel)
            End If
            ' Sized once it is on its side, in that side's font.
            textLabel.Refresh()
            textLabel.AutoSize = False
            textLabel.Width = intCardHeightScreen
            textLabel.BringToFront()

            'Attach event handlers
            AddHandler textLabel.MouseDown, AddressOf TextLabel_MouseDown
            AddHandler textLabel.MouseEnter, AddressOf TextLabel_MouseEnter
            AddHandler textLabel.MouseLeave, AddressOf TextLabel_MouseLeave
            Dim textLabelTextMove As New ControlMoveRersize(textLabel)
            ' Selection here neither clears other items' borders nor gives the new field one,
            ' unlike the data labels.
            blnUpdateFont = False
            TextLabel_MouseDown(textLabel, Nothing) 'Set control as selected
            blnUpdateFont = True

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a free image box, up to 10 per side, with indexes 0 to 9 chosen the same way as for
    ''' free text fields. It starts at a fixed 100 by 100 with no image, only a 3D border and a
    ''' stretched layout ready for btnLoadPic.
    ''' </summary>
    Private Sub tsbuttonFreeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Try
            'SET A FIXED NUMBER FOR THIS CONTROL SO WE DON'T HAVE TO CHECK ALL CONTROLSIN THE FOR LOOP - PERFORMANCE GAIN
            Dim strControlName As String = btnImage.Tag.ToString & "_" & tabControlCard.SelectedTab.Name
            Dim counterPictureButton As Integer
            For counterPictureButton = 0 To 10
                If counterPictureButton = 10 Then
                    MsgBox(My.Resources.Limit10Images) : Exit Sub
                End If
                If Not spanelFront.Controls.ContainsKey(strControlName & counterPictureButton.ToString) AndAlso Not spanelBack.Controls.ContainsKey(strControlName & counterPictureButton.ToString) Then
                    strControlName &= counterPictureButton.ToString : Exit For
                End If
            Next

            Dim pictureBox As New FreePictureBox
            pictureBox.Name = strControlName
            pictureBox.Width = 100
            pictureBox.Height = 100
            pictureBox.Left = 20
            pictureBox.Top = 20
            pictureBox.BackColor = Color.Transparent
            pictureBox.BorderStyle = BorderStyle.Fixed3D
            pictureBox.BackgroundImageLayout = ImageLayout.Stretch
            If tabControlCard.SelectedTab.Name = "tabFront" Then
                pictureBox.DisplayText = My.Resources.FrontImage & " " & counterPictureButton
                pictureBox.FrontSide = True
                spanelFront.Controls.Add(pictureBox)
            Else
                pictureBox.DisplayText = My.Resources.BackImage & " " & counterPictureButton
                pictureBox.FrontSide = False
                spanelBack.Controls.Add(pictureBox)
            End If
            pictureBox.BringToFront()
            Dim pictureBoxResize As New ControlMoveRersize(pictureBox)
            AddHandler pictureBox.MouseDown, AddressOf FreePictureBox_MouseDown
            AddHandler pictureBox.MouseEnter, AddressOf FreePictureBox_MouseEnter
            AddHandler pictureBox.MouseLeave, AddressOf FreePictureBox_MouseLeave
            ' Selects the new box so the image and color buttons act on it straight away; no
            ' blnUpdateFont guard is used.
            FreePictureBox_MouseDown(pictureBox, Nothing)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the name in tsLabelControlName, then disposes the selected
    ''' control. Disposing a WinForms control also removes it from its parent panel. A type not
    ''' listed, such as the card panel, disposes nothing but still clears the properties display.
    ''' </summary>
    Private Sub tsbuttonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteItem.Click
        If MsgBox(My.Resources.DeleteX & " " & tsLabelControlName.Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                Select Case SelectedControlType
                    Case 2 'Text Label
                        SelectedDataLabel.Dispose()
                    Case 3 'Date Time Label
                        SelectedDateTimeLabel.Dispose()
                    Case 4 'Pictue Box
                        SelectedDataPictureBox.Dispose()
                    Case 5 'Text Field
                        SelectedTextLabel.Dispose()
                    Case 6 'Free Image
                        SelectedFreePictureBox.Dispose()
                End Select
                ' Resets the toolbar's property fields so they no longer show the removed item.
                subClearItemPropertiesDisplay()
            Catch ex As Exception
                MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected item to the top of its panel's z-order so it draws over overlapping
    ''' items. Nothing happens when SelectedControlType matches none of the cases.
    ''' </summary>
    Private Sub tsbuttonBringToFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBringToFront.Click
        Select Case SelectedControlType
            Case ControlTypes.DataLabel 'Text Label
                SelectedDataLabel.BringToFront()
            Case ControlTypes.DateTimeLabel 'Date Time Label
                SelectedDateTimeLabel.BringToFront()
            Case ControlTypes.DataPictureBox 'Pictue Box
                SelectedDataPictureBox.BringToFront()
            Case ControlTypes.TextLabel 'Text Field
                SelectedTextLabel.BringToFront()
            Case ControlTypes.FreePictureBox 'Free Image
                SelectedFreePictureBox.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Moves the selected item to the bottom of its panel's z-order so overlapping items draw over
    ''' it; same cases as bringing to front.
    ''' </summary>
    Private Sub tsButtonSendToBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToBack.Click
        Select Case SelectedControlType
            Case ControlTypes.DataLabel 'Text Label
                SelectedDataLabel.SendToBack()
            Case ControlTypes.DateTimeLabel 'Date Time Label
                SelectedDateTimeLabel.SendToBack()
            Case ControlTypes.DataPictureBox 'Pictue Box
                SelectedDataPictureBox.SendToBack()
            Case ControlTypes.TextLabel 'Text Field
                SelectedTextLabel.SendToBack()
            Case ControlTypes.FreePictureBox 'Free Image
                SelectedFreePictureBox.SendToBack()
        End Select
    End Sub

    ''' <summary>
    ''' Swaps width and height of both sides, using spanelBack's width as the saved old front width.
    ''' This relies on both panels having the same size beforehand: a 300 by 200 front becomes 200
    ''' wide, takes 300 from the back width, and the back then copies 200 by 300.
    ''' </summary>
    Private Sub tsbuttonLandscape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageOrientation.Click
        Try
            'Toggle landscape/portrait mode of the current card
            spanelFront.Width = spanelFront.Height
            spanelFront.Height = spanelBack.Width
            spanelBack.Width = spanelFront.Width
            spanelBack.Height = spanelFront.Height

            'Change orientation icon
            If spanelFront.Width > spanelFront.Height Then
                btnPageOrientation.Image = My.Resources.imgLandscape
            Else
                btnPageOrientation.Image = My.Resources.imgPortrait
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 means a two-sided card. tabBack stays a field while removed, so it can be added
    ''' back. The page count checks stop it being added twice or removed when absent.
    ''' </summary>
    Private Sub tscomboSides_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscomboSides.SelectedIndexChanged
        'Show or hide back tab
        If tscomboSides.SelectedIndex = 0 Then
            'Show back tab
            If tabControlCard.TabPages.Count = 1 Then tabControlCard.TabPages.Add(tabBack)
        Else
            'Hide back tab
            If tabControlCard.TabPages.Count = 2 Then tabControlCard.TabPages.Remove(tabBack)
        End If
    End Sub

    ''' <summary>
    ''' Both the print dialog and the document get the printer name shown in the combo, so the two
    ''' stay in step.
    ''' </summary>
    Private Sub tscomboPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscomboPrinters.SelectedIndexChanged
        Try
            PrintDialog1.PrinterSettings.PrinterName = tscomboPrinters.Text
            PrintDocument1.PrinterSettings.PrinterName = tscomboPrinters.Text
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    Private Sub tsbuttonPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageSetup.Click
        PageSetupDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Previews the design as it will print. fnSaveDesignToTable must succeed first, because Duplex
    ''' and Landscape are read back from the 'Design' row of dtDesign. If that row is missing, the
    ''' values from the previous run stay in use.
    ''' </summary>
    Private Sub tsbuttonPrintPreview_Click(sender As Object, e As EventArgs) Handles btnPrintPreview.Click
        Try
            If fnSaveDesignToTable() Then
                Dim dtrRowDesign As DataRow = dtDesign.Select("Name = 'Design'").FirstOrDefault
                If Not dtrRowDesign Is Nothing Then
                    Duplex = CBool(dtrRowDesign("Duplex"))
                    Landscape = CBool(dtrRowDesign("Lanscape"))
                End If

                If Duplex = True Then
                    ' Duplex is switched off when the printer cannot print both sides, so a
                    ' two-sided design previews as one page. Landscape cards get horizontal duplex
                    ' and portrait cards get vertical.
                    If PrintDocument1.PrinterSettings.CanDuplex = True Then
                        If Landscape Then
                            PrintDocument1.PrinterSettings.Duplex = Drawing.Printing.Duplex.Horizontal
                        Else
                            PrintDocument1.PrinterSettings.Duplex = Drawing.Printing.Duplex.Vertical
                        End If
                    Else
                        Duplex = False
                        PrintDocument1.PrinterSettings.Duplex = Drawing.Printing.Duplex.Simplex
                    End If
                Else
                    Duplex = False
                    PrintDocument1.PrinterSettings.Duplex = Drawing.Printing.Duplex.Simplex
                End If

                ' TotalPages follows the final Duplex value: 2 for front and back, otherwise 1.
                If Duplex = True Then
                    TotalPages = 2
                Else
                    TotalPages = 1
                End If
                PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
                ' PageToPrint restarts at 1 so each preview begins from the first page; the zero
                ' margins above let the layout use the whole page.
                PageToPrint = 1
                PrintDocument1.PrinterSettings.Copies = 1
                PrintDocument1.DefaultPageSettings.Landscape = Landscape

                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                ' Two preview columns let both pages of a duplex card appear side by side.
                PrintPreviewDialog1.PrintPreviewControl.Columns = 2
                PrintPreviewDialog1.ShowDialog()
            Else
                MsgBox(My.Resources.ErrorInPrrintTable)
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both font combos, and the style buttons in the next handler, go through subChangeFont.
    ''' </summary>
    Private Sub tscomboboxFontName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscomboboxFontName.SelectedIndexChanged, tscomboboxFontSize.SelectedIndexChanged
        subChangeFont()
    End Sub

    Private Sub tsBytonStyles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsButtonBold.Click, tsbuttonItalic.Click, tsButtonUnderline.Click
        subChangeFont()
    End Sub

    ''' <summary>
    ''' The three alignment buttons act as a radio group: each checks itself and unchecks the other
    ''' two. Only the three label kinds take the alignment; for other selections just the button
    ''' states change.
    ''' </summary>
    Private Sub tsButtonAlignLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsButtonAlignLeft.Click
        Try
            tsButtonAlignLeft.Checked = True : tsbuttonAlignCenter.Checked = False : tsbuttonAlignRight.Checked = False
            Select Case SelectedControlType
                Case ControlTypes.DataLabel
                    SelectedDataLabel.TextAlign = ContentAlignment.TopLeft
                Case ControlTypes.DateTimeLabel
                    SelectedDateTimeLabel.TextAlign = ContentAlignment.TopLeft
                Case ControlTypes.TextLabel
                    SelectedTextLabel.TextAlign = ContentAlignment.TopLeft
            End Select
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as left alignment; all three keep the top row and change only the horizontal
    ''' position.
    ''' </summary>
    Private Sub tsbuttonAlignCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbuttonAlignCenter.Click
        Try
            tsbuttonAlignCenter.Checked = True : tsButtonAlignLeft.Checked = False : tsbuttonAlignRight.Checked = False
            Select Case SelectedControlType
                Case ControlTypes.DataLabel
                    SelectedDataLabel.TextAlign = ContentAlignment.TopCenter
                Case ControlTypes.DateTimeLabel
                    SelectedDateTimeLabel.TextAlign = ContentAlignment.TopCenter
                Case ControlTypes.TextLabel
                    SelectedTextLabel.TextAlign = ContentAlignment.TopCenter
            End Select
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    Private Sub tsbuttonAlignRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbuttonAlignRight.Click
        Try
            tsbuttonAlignRight.Checked = True : tsButtonAlignLeft.Checked = False : tsbuttonAlignCenter.Checked = False
            Select Case SelectedControlType
                Case ControlTypes.DataLabel
                    SelectedDataLabel.TextAlign = ContentAlignment.TopRight
                Case ControlTypes.DateTimeLabel
                    SelectedDateTimeLabel.TextAlign = ContentAlignment.TopRight
                Case ControlTypes.TextLabel
                    SelectedTextLabel.TextAlign = ContentAlignment.TopRight
            End Select
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Preloads the dialog with the selected label's current color, so OK without a change keeps
    ''' it. For other selections, the dialog opens with its last color and only btnFontColor is
    ''' recolored.
    ''' </summary>
    Private Sub tsButtonFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontColor.Click
        Try
            Select Case SelectedControlType
                Case ControlTypes.DataLabel
                    dialogFontColor.Color = SelectedDataLabel.ForeColor
                Case ControlTypes.DateTimeLabel
                    dialogFontColor.Color = SelectedDateTimeLabel.ForeColor
                Case ControlTypes.TextLabel
                    dialogFontColor.Color = SelectedTextLabel.ForeColor
            End Select

            If dialogFontColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The button's own text color shows the chosen color.
                btnFontColor.ForeColor = dialogFontColor.Color
                Select Case SelectedControlType
                    Case ControlTypes.DataLabel
                        SelectedDataLabel.ForeColor = dialogFontColor.Color
                    Case ControlTypes.DateTimeLabel
                        SelectedDateTimeLabel.ForeColor = dialogFontColor.Color
                    Case ControlTypes.TextLabel
                        SelectedTextLabel.ForeColor = dialogFontColor.Color
                End Select
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: " & "," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the toolbar text box into the selected data label or text field as the user types.
    ''' Date labels are left out because their text comes from the date format. Any exception is
    ''' discarded.
    ''' </summary>
    Private Sub tstextLabelText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstextLabelText.TextChanged
        Try
            Select Case SelectedControlType
                Case ControlTypes.DataLabel
                    SelectedDataLabel.Text = tstextLabelText.Text
                Case ControlTypes.TextLabel
                    SelectedTextLabel.Text = tstextLabelText.Text
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the selected date label, but only when blnUpdateFont is True and a date label is
    ''' selected. With "dd", "/", "MM", "/", "yyyy" the base is "dd/MM/yyyy". Index 1 gives
    ''' "dd/MM/yyyy HH:mm", index 2 gives "HH:mm dd/MM/yyyy", and index 0 keeps the date only.
    ''' </summary>
    Private Sub tscomboDateTimeFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscomboDate2.SelectedIndexChanged, tscomboDate1.SelectedIndexChanged, tscomboDate3.SelectedIndexChanged, tscomboDateTimeFormat.SelectedIndexChanged
        If blnUpdateFont AndAlso SelectedControlType = ControlTypes.DateTimeLabel Then
            Dim strFormat As String = tscomboDate1.Text & tstextDateSeparator.Text & tscomboDate2.Text & tstextDateSeparator.Text & tscomboDate3.Text
            Select Case tscomboDateTimeFormat.SelectedIndex
                Case 1
                    strFormat &= " HH:mm"
                Case 2
                    strFormat = "HH:mm " & strFormat
            End Select
            ' The label shows the current time in the new format as a sample, and the stored parts
            ' below let the pattern be rebuilt later.
            SelectedDateTimeLabel.Text = Format(Now, strFormat)
            SelectedDateTimeLabel.DateFormat1 = tscomboDate1.Text
            SelectedDateTimeLabel.DateFormat2 = tscomboDate2.Text
            SelectedDateTimeLabel.DateFormat3 = tscomboDate3.Text
            SelectedDateTimeLabel.DateTimeFormat = tscomboDateTimeFormat.SelectedIndex
            SelectedDateTimeLabel.DateSeparator = tstextDateSeparator.Text
        End If
    End Sub

    ''' <summary>
    ''' Copies the separator into its caption and reapplies the format. The Nothing arguments are
    ''' fine because that handler does not use them.
    ''' </summary>
    Private Sub tstextDateSeparator_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstextDateSeparator.TextChanged
        If blnUpdateFont Then
            tslabeltDateSeparator.Text = tstextDateSeparator.Text
            tscomboDateTimeFormat_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Loads an image file as the background of the card panel or of a free image box.
    ''' Image.FromFile keeps the file open while the image is in use. Unreadable files and other
    ''' errors are silently ignored.
    ''' </summary>
    Private Sub tsbuttonLoadPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPic.Click
        Try
            If dialogOpenPicture.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            Select Case SelectedControlType
                Case ControlTypes.ShapedPanel
                    SelectedsPanel.BackgroundImage = Image.FromFile(dialogOpenPicture.FileName)
                Case ControlTypes.FreePictureBox
                    SelectedFreePictureBox.BackgroundImage = Image.FromFile(dialogOpenPicture.FileName)
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Removes the background image only after confirmation; other selected types are unaffected.
    ''' </summary>
    Private Sub tsbuttonRemoveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveImage.Click
        Try
            If MsgBox(My.Resources.RemoveImageFrom & " " & tsLabelControlName.Text & "?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            Select Case SelectedControlType
                Case ControlTypes.ShapedPanel
                    SelectedsPanel.BackgroundImage = Nothing
                Case ControlTypes.FreePictureBox
                    SelectedFreePictureBox.BackgroundImage = Nothing
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the font color dialog, so it opens with the last color picked in either handler. Only
    ''' the card panel and free image boxes accept the background color.
    ''' </summary>
    Private Sub tsbuttonBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundColor.Click
        If dialogFontColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Select Case SelectedControlType
                Case ControlTypes.ShapedPanel
                    SelectedsPanel.BackColor = dialogFontColor.Color
                Case ControlTypes.FreePictureBox
                    SelectedFreePictureBox.BackColor = dialogFontColor.Color
            End Select
        End If
    End Sub

End Class
