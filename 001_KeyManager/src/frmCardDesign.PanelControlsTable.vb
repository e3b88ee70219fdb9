Partial Public Class frmCardDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends to dtDesign one row for the face itself and one row per item on it, in the columns
    ''' that fnOpenProject and frmCardPrint read. Zorder is the item's child index (0 = in front);
    ''' the face row gets the highest value, so it is printed first, under its items.
    ''' </summary>
    Private Function fnSavePanelControlsToTable(ByVal spanel As ShapedPanel) As Boolean
        Dim dr As DataRow
        ' The face is matched by reference, so any panel that is not spanelFront is recorded as
        ' the back side.
        Dim blnFront As Boolean = spanel Is spanelFront
        Try
            ' Columns not assigned keep the new row's initial values. For example, a face without
            ' a background image leaves BackgroundImage unset.
            dr = dtDesign.NewRow
            dr("Name") = spanel.Name
            dr("FrontSide") = blnFront
            dr("Tip") = ControlTypes.ShapedPanel
            ' The face sits at 0,0 because each item's Left and Top are already relative to its
            ' parent panel.
            dr("Left") = 0
            dr("Top") = 0
            dr("Width") = spanel.Width
            dr("Height") = spanel.Height
            dr("BackColor") = spanel.BackColor.ToArgb
            If spanel.BackgroundImage IsNot Nothing Then dr("BackgroundImage") = fnImageToBytes(spanel.BackgroundImage)
            ' Child indexes run from 0 to Count - 1, so Count is one past the rearmost item.
            ' Example: three items get 0, 1 and 2, and the face gets 3.
            dr("Zorder") = spanel.Controls.Count
            dtDesign.Rows.Add(dr)

            For Each ctrl As Control In spanel.Controls
                dr = dtDesign.NewRow
                dr("Name") = ctrl.Name
                dr("FrontSide") = blnFront
                ' These general columns are written for every item, before its kind is known.
                dr("Left") = ctrl.Left
                dr("Top") = ctrl.Top
                dr("Width") = ctrl.Width
                dr("Height") = ctrl.Height
                dr("Zorder") = spanel.Controls.GetChildIndex(ctrl)
                dr("BackColor") = ctrl.BackColor.ToArgb
                dr("Text") = ctrl.Text
                dr("FontName") = ctrl.Font.Name
                dr("FontSize") = ctrl.Font.Size
                ' FontStyle is a flags enum, so the integer can hold combined styles. Example:
                ' Bold (1) plus Italic (2) is stored as 3.
                dr("FontStyle") = CInt(ctrl.Font.Style)
                dr("FontForeColor") = ctrl.ForeColor.ToArgb
                ' Each branch sets Tip to the item's kind and fills only the extra columns that
                ' kind carries.
                If TypeOf ctrl Is DataLabel Then
                    Dim dLbl As DataLabel = DirectCast(ctrl, DataLabel)
                    dr("Tip") = ControlTypes.DataLabel
                    dr("DataItem") = dLbl.DataItem
                    dr("DisplayText") = dLbl.DisplayText
                    dr("Expand") = dLbl.Expand
                    ' The alignment is stored as the ContentAlignment integer value.
                    dr("TextAlign") = CInt(dLbl.TextAlign)
                ElseIf TypeOf ctrl Is DateTimeLabel Then
                    Dim dtLbl As DateTimeLabel = DirectCast(ctrl, DateTimeLabel)
                    dr("Tip") = ControlTypes.DateTimeLabel
                    dr("DataItem") = dtLbl.DataItem
                    dr("DisplayText") = dtLbl.DisplayText
                    dr("Expand") = dtLbl.Expand
                    dr("TextAlign") = CInt(dtLbl.TextAlign)
                    dr("DateTimeFormat") = dtLbl.DateTimeFormat
                    dr("DateSeparator") = dtLbl.DateSeparator
                    ' Read back with Split(..., ",") into DateFormat1-3.
                    dr("DateFormat") = String.Join(",", dtLbl.DateFormat1, dtLbl.DateFormat2, dtLbl.DateFormat3)
                ElseIf TypeOf ctrl Is TextLabel Then
                    Dim txtLbl As TextLabel = DirectCast(ctrl, TextLabel)
                    dr("Tip") = ControlTypes.TextLabel
                    dr("DisplayText") = txtLbl.DisplayText
                    dr("TextAlign") = CInt(txtLbl.TextAlign)
                ElseIf TypeOf ctrl Is DataPictureBox Then
                    ' Data picture boxes store no image bytes, only their caption and geometry.
                    dr("Tip") = ControlTypes.DataPictureBox
                    dr("DisplayText") = DirectCast(ctrl, DataPictureBox).DisplayText
                ElseIf TypeOf ctrl Is FreePictureBox Then
                    dr("Tip") = ControlTypes.FreePictureBox
                    dr("DisplayText") = DirectCast(ctrl, FreePictureBox).DisplayText
                    If ctrl.BackgroundImage IsNot Nothing Then dr("BackgroundImage") = fnImageToBytes(ctrl.BackgroundImage)
                Else
                    ' Any other control type is skipped, so its partly filled row is never added
                    ' to the table.
                    Continue For
                End If
                dtDesign.Rows.Add(dr)
            Next
        Catch ex As Exception
            ' An exception stops the save part-way. Rows already added stay in dtDesign, and the
            ' caller only sees False.
            Return False
        End Try
        Return True
    End Function

End Class
