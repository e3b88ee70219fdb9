Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports MigraDoc.Rendering
Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp
Imports DirectShowLib
Imports System.Security.Cryptography

Partial Public Class frmCardDesign
    Inherits System.Windows.Forms.Form

    Private Enum ControlTypes
        NoControl = 0
        ShapedPanel = 1
        DataLabel = 2
        DateTimeLabel = 3
        DataPictureBox = 4
        TextLabel = 5
        FreePictureBox = 6
    End Enum


    Private Function fnOpenProject(strFullPathFileName As String) As Boolean
        Try

            Dim dtDesignTemp As DataTable
            Dim drDesign As DataRow

            Dim bf As BinaryFormatter
            ' The file is read and deserialized before subClearDesign runs, so a file that cannot
            ' be opened or read leaves the current design untouched. A failure later in the loop
            ' happens after the clear and leaves a partly rebuilt design.
            Using fs As New FileStream(strFullPathFileName, FileMode.Open, FileAccess.Read)
                ' The binder is set before Deserialize is called, so type resolution during
                ' deserialization goes through CardDesignBinder.
                bf = New BinaryFormatter With {.Binder = New CardDesignBinder}
                dtDesignTemp = DirectCast(bf.Deserialize(fs), DataTable)
            End Using

            subClearDesign()

            ' The card-wide settings live in the row whose Name is 'Design'. FirstOrDefault yields
            ' Nothing when no such row exists.
            drDesign = dtDesignTemp.Select("Name = 'Design'").FirstOrDefault

            If Not IsNothing(drDesign) Then
                ' The landscape button handler is invoked only when the front panel's current
                ' width/height relation disagrees with the saved Lanscape flag, so reopening a
                ' file in the orientation already shown does not toggle it again.
                If CBool(drDesign("Lanscape")) Then
                    If spanelFront.Width < spanelFront.Height Then
                        tsbuttonLandscape_Click(Nothing, Nothing)
                    End If
                Else
                    If spanelFront.Width > spanelFront.Height Then
                        tsbuttonLandscape_Click(Nothing, Nothing)
                    End If
                End If
            End If
            ' Index 0 of the sides combo is selected for a duplex card and index 1 for a
            ' single-sided one.
            If CBool(drDesign("Duplex")) Then
                tscomboSides.SelectedIndex = 0
            Else
                tscomboSides.SelectedIndex = 1
            End If

            ' Rows are processed in ascending Zorder. WinForms draws a control added later beneath
            ' those added earlier, so the element with the smallest Zorder ends up on top. Rows
            ' whose Tip matches none of the cases below produce nothing.
            For Each row As DataRow In dtDesignTemp.Select("Name <> '*'", "Zorder ASC")
                Select Case CInt(row("Tip"))
                    Case ControlTypes.DataLabel
                        Dim dLbl As New DataLabel With {
                            .Name = row("Name").ToString(),
                            .AutoSize = False,
                            .BorderStyle = BorderStyle.None,
                            .Left = CInt(row("Left")),
                            .Top = CInt(row("Top")),
                            .Width = CInt(row("Width")),
                            .Height = CInt(row("Height")),
                            .DisplayText = row("DisplayText").ToString,
                            .DataItem = row("DataItem").ToString,
                            .Text = row("Text").ToString
                                }
                        ' The font is built from the stored name, size and style bits, and a clone
                        ' is assigned because the Using block disposes the original at its end.
                        Using CurrentlyFont As Font = New Font(row("FontName").ToString(),
                                                               CSng(row("FontSize")),
                                                               CType(CInt(row("FontStyle")), FontStyle))
                            dLbl.Font = CType(CurrentlyFont.Clone(), Font)
                        End Using
                        ' TextAlign is stored as the integer value of a ContentAlignment and
                        ' assigned straight back to the label.
                        dLbl.TextAlign = CInt(row("TextAlign"))
                        dLbl.ForeColor = Color.FromArgb(CInt(row("FontForeColor")))
                        ' Labels always get a transparent background so the panel colour and image
                        ' show through; no BackColor column is read for them.
                        dLbl.BackColor = Color.Transparent
                        dLbl.Expand = CBool(row("Expand"))
                        dLbl.FrontSide = CBool(row("FrontSide"))

                        ' FrontSide decides which panel owns the control, and the printing code
                        ' filters rows on the same column to choose the page.
                        If dLbl.FrontSide Then
                            spanelFront.Controls.Add(dLbl)
                        Else
                            spanelBack.Controls.Add(dLbl)
                        End If

                        ' Each loaded data label gets a ControlMoveRersize built around it and the
                        ' three DataLabel mouse handlers. The wrapper instance is not kept beyond
                        ' this block.
                        Dim cMoveResize As New ControlMoveRersize(dLbl)
                        AddHandler dLbl.MouseDown, AddressOf DataLabel_MouseDown
                        AddHandler dLbl.MouseEnter, AddressOf DataLabel_MouseEnter
                        AddHandler dLbl.MouseLeave, AddressOf DataLabel_MouseLeave

                    Case ControlTypes.DateTimeLabel
                        Dim DtimeLbl As New DateTimeLabel With {
                            .Name = row("Name").ToString(),
                            .AutoSize = False,
                            .BorderStyle = BorderStyle.None,
                            .Left = CInt(row("Left")),
                            .Top = CInt(row("Top")),
                            .Width = CInt(row("Width")),
                            .Height = CInt(row("Height")),
                            .DisplayText = row("DisplayText").ToString,
                            .DataItem = row("DataItem").ToString,
                            .DateTimeFormat = CInt(row("DateTimeFormat")),
                            .DateSeparator = row("DateSeparator").ToString
                                }
                        ' DateFormat holds three format parts separated by commas, which are
                        ' joined with DateSeparator; for example "dd,MM,yyyy" with separator "."
                        ' gives "dd.MM.yyyy". A value with fewer than three parts makes the
                        ' indexing throw, which the outer Catch turns into a False result.
                        Dim FormatArr() As String = Split(row("DateFormat").ToString, ",")
                        DtimeLbl.DateFormat1 = FormatArr(0)
                        DtimeLbl.DateFormat2 = FormatArr(1)
                        DtimeLbl.DateFormat3 = FormatArr(2)
                        Dim strFormatNow As String = FormatArr(0) + DtimeLbl.DateSeparator + FormatArr(1) + DtimeLbl.DateSeparator + FormatArr(2)

                        ' DateTimeFormat 0 keeps the date alone, 1 appends " HH:mm" (giving
                        ' "dd.MM.yyyy HH:mm"), and 2 prefixes "HH:mm ". Any other value also
                        ' leaves the date alone.
                        Select Case DtimeLbl.DateTimeFormat
                            Case 0 'DateTimeLblower.DateOnly
                            Case 1 'DateTimeLblower.DateAndTime
                                strFormatNow = strFormatNow + " HH:mm"
                            Case 2 'DateTimeLblower.TimeAndDate
                                strFormatNow = "HH:mm " + strFormatNow
                        End Select
                        ' The label text is regenerated from the current clock with that pattern
                        ' rather than read from a stored Text column.
                        DtimeLbl.Text = Format(Now, strFormatNow)

                        Using CurrentlyFont As Font = New Font(row("FontName").ToString(), CSng(row("FontSize")), CType(CInt(row("FontStyle")), FontStyle))
                            DtimeLbl.Font = CType(CurrentlyFont.Clone(), Font)
                        End Using
                        DtimeLbl.TextAlign = CInt(row("TextAlign"))
                        DtimeLbl.ForeColor = Color.FromArgb(CInt(row("FontForeColor")))
                        DtimeLbl.BackColor = Color.Transparent
                        DtimeLbl.Expand = CBool(row("Expand"))
                        DtimeLbl.FrontSide = CBool(row("FrontSide"))

                        If DtimeLbl.FrontSide Then
                            spanelFront.Controls.Add(DtimeLbl)
                        Else
                            spanelBack.Controls.Add(DtimeLbl)
                        End If

                        Dim cMoveResize As New ControlMoveRersize(DtimeLbl)
                        AddHandler DtimeLbl.MouseDown, AddressOf DateTimeLabel_MouseDown
                        AddHandler DtimeLbl.MouseEnter, AddressOf DateTimeLabel_MouseEnter
                        AddHandler DtimeLbl.MouseLeave, AddressOf DateTimeLabel_MouseLeave

                    ' Text labels follow the same path as data labels but carry no DataItem and no
                    ' Expand value.
                    Case ControlTypes.TextLabel
                        Dim txtLBl As New TextLabel With {
                                .Name = row("Name").ToString(),
                                .AutoSize = False,
                                .BorderStyle = BorderStyle.None,
                                .Left = CInt(row("Left")),
                                .Top = CInt(row("Top")),
                                .Width = CInt(row("Width")),
                                .Height = CInt(row("Height")),
                                .DisplayText = row("DisplayText").ToString,
                                .Text = row("Text").ToString
                                }

                        Using CurrentlyFont As Font = New Font(row("FontName").ToString(),
                                                           CSng(row("FontSize")),
                                                           CType(CInt(row("FontStyle")), FontStyle))
                            txtLBl.Font = CType(CurrentlyFont.Clone(), Font)
                        End Using

                        txtLBl.TextAlign = CInt(row("TextAlign"))
                        txtLBl.ForeColor = Color.FromArgb(CInt(row("FontForeColor")))
                        txtLBl.BackColor = Color.Transparent
                        txtLBl.FrontSide = CBool(row("FrontSide"))

                        If txtLBl.FrontSide Then
                            spanelFront.Controls.Add(txtLBl)
                        Else
                            spanelBack.Controls.Add(txtLBl)
                        End If

                        Dim cMoveResize As New ControlMoveRersize(txtLBl)
                        AddHandler txtLBl.MouseDown, AddressOf TextLabel_MouseDown
                        AddHandler txtLBl.MouseEnter, AddressOf TextLabel_MouseEnter
                        AddHandler txtLBl.MouseLeave, AddressOf TextLabel_MouseLeave

                    ' The data picture box always shows My.Resources.imgUserPic as its background,
                    ' and no image bytes are read from its row. It is paired with
                    ' DataPictureMoveResize instead of ControlMoveRersize.
                    Case ControlTypes.DataPictureBox
                        Dim PicBox As New DataPictureBox With {
                            .Name = row("Name").ToString(),
                            .BorderStyle = BorderStyle.Fixed3D,
                            .Left = CInt(row("Left")),
                            .Top = CInt(row("Top")),
                            .Width = CInt(row("Width")),
                            .Height = CInt(row("Height")),
                            .DisplayText = row("DisplayText").ToString(),
                            .BackgroundImageLayout = ImageLayout.Stretch,
                            .BackColor = Color.FromArgb(CInt(row("BackColor"))),
                            .BackgroundImage = My.Resources.imgUserPic,
                            .FrontSide = CBool(row("FrontSide"))
                        }
                        If PicBox.FrontSide Then
                            spanelFront.Controls.Add(PicBox)
                        Else
                            spanelBack.Controls.Add(PicBox)
                        End If
                        Dim cMoveResize As New DataPictureMoveResize(PicBox)

                        AddHandler PicBox.MouseDown, AddressOf DataPictureBox_MouseDown
                        AddHandler PicBox.MouseEnter, AddressOf DataPictureBox_MouseEnter
                        AddHandler PicBox.MouseLeave, AddressOf DataPictureBox_MouseLeave

                    Case ControlTypes.FreePictureBox
                        Dim PicBox As New FreePictureBox With {
                            .Name = row("Name").ToString(),
                            .BorderStyle = BorderStyle.Fixed3D,
                            .Left = CInt(row("Left")),
                            .Top = CInt(row("Top")),
                            .Width = CInt(row("Width")),
                            .Height = CInt(row("Height")),
                            .BackgroundImageLayout = ImageLayout.Stretch,
                            .DisplayText = row("DisplayText").ToString(),
                            .FrontSide = CBool(row("FrontSide")),
                            .BackColor = Color.FromArgb(CInt(row("BackColor")))
                        }

                        ' The picture is restored only when the column holds bytes. A DataRow
                        ' reports a missing value as DBNull, which is why that check sits beside
                        ' the Nothing check.
                        If Not IsNothing(row("BackgroundImage")) AndAlso Not IsDBNull(row("BackgroundImage")) Then
                            PicBox.BackgroundImage = fnImageFromBytes(CType(row("BackgroundImage"), Byte()))
                        End If

                        If PicBox.FrontSide Then
                            spanelFront.Controls.Add(PicBox)
                        Else
                            spanelBack.Controls.Add(PicBox)
                        End If
                        Dim cMoveResize As New ControlMoveRersize(PicBox)

                        AddHandler PicBox.MouseDown, AddressOf FreePictureBox_MouseDown
                        AddHandler PicBox.MouseEnter, AddressOf FreePictureBox_MouseEnter
                        AddHandler PicBox.MouseLeave, AddressOf FreePictureBox_MouseLeave

                    ' A ShapedPanel row creates no control. It recolours the front or back panel
                    ' itself and, when bytes are stored, sets that panel's background image.
                    Case ControlTypes.ShapedPanel
                        If CBool(row("FrontSide")) Then
                            spanelFront.BackColor = Color.FromArgb(CInt(row("BackColor")))
                        Else
                            spanelBack.BackColor = Color.FromArgb(CInt(row("BackColor")))
                        End If
                        If Not IsNothing(row("BackgroundImage")) AndAlso Not IsDBNull(row("BackgroundImage")) Then
                            If CBool(row("FrontSide")) Then
                                spanelFront.BackgroundImage = fnImageFromBytes(CType(row("BackgroundImage"), Byte()))
                            Else
                                spanelBack.BackgroundImage = fnImageFromBytes(CType(row("BackgroundImage"), Byte()))
                            End If
                        End If
                End Select
            Next

            ' The path and window title are updated only after every row has loaded, so a failed
            ' open keeps the previous project name.
            strProjectName = strFullPathFileName
            Me.Text = $"{My.Resources.CardDesign} - {strProjectName}"

            subClearItemPropertiesDisplay()

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Applies the toolbar's font name, size and bold/italic/underline toggles to the selected
    ''' label. It does nothing unless blnUpdateFont is True.
    ''' </summary>
    Private Sub subChangeFont()
        Try
            If blnUpdateFont Then
                ' Style flags are combined with Or on top of Regular, which is zero, so Bold plus
                ' Italic yields FontStyle.Bold Or FontStyle.Italic.
                Dim stlFont = FontStyle.Regular
                If tsButtonBold.Checked Then stlFont = stlFont Or FontStyle.Bold
                If tsbuttonItalic.Checked Then stlFont = stlFont Or FontStyle.Italic
                If tsButtonUnderline.Checked Then stlFont = stlFont Or FontStyle.Underline

                Dim w As Integer
                Dim h As Integer
                ' Cases 2, 3 and 5 are the ControlTypes values for DataLabel, DateTimeLabel and
                ' TextLabel; a selected picture box or panel is left unchanged.
                Select Case SelectedControlType
                    Case 2
                        ' The label's width is kept while its height follows the new font.
                        ' AutoSize is switched on so the label measures itself, the measured
                        ' height is read, then AutoSize is switched off and the saved width
                        ' restored. For example, a 200-pixel-wide label whose new font measures 31
                        ' pixels high ends at 200 by 31.
                        w = SelectedDataLabel.Width
                        SelectedDataLabel.AutoSize = True
                        ' CSng throws when the size box holds text that is not a number. The
                        ' surrounding Catch swallows it, leaving the label as far as the change
                        ' had got.
                        SelectedDataLabel.Font = New Font(tscomboboxFontName.Text, CSng(tscomboboxFontSize.Text), stlFont)
                        h = SelectedDataLabel.Height
                        SelectedDataLabel.AutoSize = False
                        SelectedDataLabel.Width = w
                        SelectedDataLabel.Height = h

                    Case 3
                        w = SelectedDateTimeLabel.Width
                        SelectedDateTimeLabel.AutoSize = True
                        SelectedDateTimeLabel.Font = New Font(tscomboboxFontName.Text, CSng(tscomboboxFontSize.Text), stlFont)
                        h = SelectedDateTimeLabel.Height
                        SelectedDateTimeLabel.AutoSize = False
                        SelectedDateTimeLabel.Width = w
                        SelectedDateTimeLabel.Height = h

                    Case 5
                        w = SelectedTextLabel.Width
                        SelectedTextLabel.AutoSize = True
                        SelectedTextLabel.Font = New Font(tscomboboxFontName.Text, CSng(tscomboboxFontSize.Text), stlFont)
                        h = SelectedTextLabel.Height
                        SelectedTextLabel.AutoSize = False
                        SelectedTextLabel.Width = w
                        SelectedTextLabel.Height = h
                End Select
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Restores the unselected look of the current selection. Labels lose their border, picture
    ''' boxes return to Fixed3D as fnOpenProject creates them, and a shaped panel's border colour
    ''' goes back to white.
    ''' </summary>
    Private Sub subClearSelectedItemBorder()
        Select Case SelectedControlType
            Case ControlTypes.DataLabel
                SelectedDataLabel.BorderStyle = BorderStyle.None
            Case ControlTypes.DateTimeLabel
                SelectedDateTimeLabel.BorderStyle = BorderStyle.None
            Case ControlTypes.TextLabel
                SelectedTextLabel.BorderStyle = BorderStyle.None
            Case ControlTypes.DataPictureBox
                SelectedDataPictureBox.BorderStyle = BorderStyle.Fixed3D
            Case ControlTypes.FreePictureBox
                SelectedFreePictureBox.BorderStyle = BorderStyle.Fixed3D
            Case ControlTypes.ShapedPanel
                SelectedsPanel.BorderColor = Color.White
        End Select
    End Sub
    ''' <summary>
    ''' Encodes the image as JPEG into memory and returns the bytes, or Nothing if saving fails, so
    ''' callers must handle Nothing. JPEG is lossy, so a round trip through this function does not
    ''' reproduce the original pixels exactly and drops transparency.
    ''' </summary>
    Friend Function fnImageToBytes(img As Image) As Byte()
        Try
            Using ms As MemoryStream = New MemoryStream()
                img.Save(ms, Imaging.ImageFormat.Jpeg)
                Return ms.ToArray()
            End Using
        Catch exMsg As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The menu entry reuses the toolbar button's handler, passing Nothing for both sender and
    ''' event arguments.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmiPrintPreview.Click
        tsbuttonPrintPreview_Click(Nothing, Nothing)
    End Sub
    Private Sub tsmiExit_Click(sender As Object, e As EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub
    Private Sub TsmiHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TsmiHelpToolStripMenuItem.Click
        ' Opens help under the "carddesign" key through modFunkcii.ShowHelp, with this form as
        ' owner.
        modFunkcii.ShowHelp(Me, "carddesign")
    End Sub
    ''' <summary>
    ''' Draws one card side per page straight from dtDesign rather than from the on-screen controls.
    ''' Page 1 takes the front-side rows and every later page the back-side rows; PageToPrint
    ''' carries the page number across calls and BeginPrint resets it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim rct As Rectangle
            Dim txt As String
            Dim clrFont As Color
            Dim strFilter As String

            If PageToPrint = 1 Then
                strFilter = "Name <> '*' AND FrontSide = TRUE"
            Else
                strFilter = "Name <> '*' AND FrontSide = FALSE"
            End If

            Dim clrPanel As Color
            Dim RctPanel As Rectangle
            ' The panel rectangle is the card size multiplied by ScreenX_ppmm and ScreenY_ppmm.
            ' The long edge lies horizontal in landscape and vertical in portrait.
            If Landscape Then
                RctPanel = New Rectangle(0, 0, CInt(CardLong * ScreenX_ppmm), CInt(CardShort * ScreenY_ppmm))
            Else
                RctPanel = New Rectangle(0, 0, CInt(CardShort * ScreenX_ppmm), CInt(CardLong * ScreenY_ppmm))
            End If

            ' Rows are drawn in descending Zorder, so the smallest Zorder is painted last and sits
            ' on top. This matches the stacking fnOpenProject produces with Controls.Add.
            For Each RowZ As DataRow In dtDesign.Select(strFilter, "Zorder DESC")
                Select Case CInt(RowZ("Tip"))
                    Case ControlTypes.ShapedPanel
                        Dim nPanelBack As Integer
                        nPanelBack = CInt(RowZ("BackColor"))
                        ' The background fill is skipped for colours equal to transparent or
                        ' white, leaving the page unpainted there.
                        If nPanelBack <> transparent AndAlso nPanelBack <> white Then
                            clrPanel = Color.FromArgb(nPanelBack)
                            ' A LinearGradientBrush whose start and end colours are the same
                            ' paints a single uniform colour, so the small rectangle and the
                            ' 25-degree angle do not change the result.
                            Using brs As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), clrPanel, clrPanel, 25)
                                e.Graphics.FillRectangle(brs, RctPanel)
                            End Using
                        End If
                        If Not RowZ("BackgroundImage") Is Nothing AndAlso Not IsDBNull(RowZ("BackgroundImage")) Then
                            ' The decoded image is stretched over the whole panel rectangle and
                            ' disposed right after drawing.
                            Using imgBackground As Image = fnImageFromBytes(CType(RowZ("BackgroundImage"), Byte()))
                                e.Graphics.DrawImage(imgBackground, RctPanel)
                            End Using
                        End If

                    Case ControlTypes.DataLabel,
                     ControlTypes.TextLabel
                        clrFont = Color.FromArgb(CInt(RowZ("FontForeColor")))
                        ' Stored coordinates are divided by FaktorNaZgolemuvanje and rounded by
                        ' CInt, which sends halves to the nearest even integer. With a factor of
                        ' 2, Left 301 gives 150.5 and then 150, while 303 gives 151.5 and then
                        ' 152.
                        rct = New Rectangle(CInt(CInt(RowZ("Left")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Top")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Width")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Height")) / FaktorNaZgolemuvanje))
                        txt = RowZ("Text").ToString

                        Dim sf As New StringFormat
                        ' Only the horizontal part of the stored ContentAlignment is used; top,
                        ' middle and bottom variants all print vertically centred because
                        ' LineAlignment is fixed to Center. A value matching none of the nine
                        ' cases keeps the StringFormat default of Near.
                        Select Case CInt(RowZ("TextAlign"))
                            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                                sf.Alignment = StringAlignment.Near
                            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                                sf.Alignment = StringAlignment.Center
                            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                                sf.Alignment = StringAlignment.Far
                        End Select
                        sf.LineAlignment = StringAlignment.Center
                        ' Word trimming drops whole words that do not fit the rectangle instead of
                        ' cutting a word in half.
                        sf.Trimming = StringTrimming.Word

                        Using brs As Brush = New LinearGradientBrush(New Rectangle(50, 50, 5, 5), clrFont, clrFont, 25)
                            ' The font size is divided by the same factor as the coordinates, so
                            ' text keeps its proportion to its box. For example, size 12 with a
                            ' factor of 2 prints at 6 points.
                            Using myFont As Font = New Font(RowZ("FontName").ToString(), CSng(CSng(RowZ("FontSize")) / FaktorNaZgolemuvanje), CType(CInt(RowZ("FontStyle")), FontStyle))
                                e.Graphics.DrawString(txt, myFont, brs, rct, sf)
                            End Using
                        End Using

                    ' The date/time text is rebuilt from the current clock with the same pattern
                    ' construction as fnOpenProject. The printed value is therefore the moment of
                    ' printing, not the moment the design was saved.
                    Case ControlTypes.DateTimeLabel
                        txt = ""
                        Dim nDateTimeFormat As Integer = CInt(RowZ("DateTimeFormat"))
                        Dim strDateSeparator As String = RowZ("DateSeparator").ToString
                        Dim strDateFormat() As String = Split(RowZ("DateFormat").ToString, ",")
                        ' A DateFormat with fewer than three comma-separated parts throws here.
                        ' The Catch below then reports it and cancels the print.
                        Dim strFormat As String = strDateFormat(0) + strDateSeparator + strDateFormat(1) + strDateSeparator + strDateFormat(2)

                        Select Case nDateTimeFormat
                            Case 0 'DateTimeLblower.DateOnly
                            Case 1 'DateTimeLblower.DateAndTime
                                strFormat = strFormat + " HH:mm"
                            Case 2 'DateTimeLblower.TimeAndDate
                                strFormat = "HH:mm " + strFormat
                        End Select

                        txt = Format(Now, strFormat)

                        clrFont = Color.FromArgb(CInt(RowZ("FontForeColor")))
                        rct = New Rectangle(CInt(CInt(RowZ("Left")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Top")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Width")) / FaktorNaZgolemuvanje),
                                            CInt(CInt(RowZ("Height")) / FaktorNaZgolemuvanje))
                        Dim sf As New StringFormat

                        Select Case CInt(RowZ("TextAlign"))
                            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                                sf.Alignment = StringAlignment.Near
                            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                                sf.Alignment = StringAlignment.Center
                            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                                sf.Alignment = StringAlignment.Far
                        End Select

                        sf.LineAlignment = StringAlignment.Center
                        sf.Trimming = StringTrimming.Word

                        Using brs As Brush = New LinearGradientBrush(New Rectangle(50, 50, 5, 5), clrFont, clrFont, 25)
                            Using myFont As Font = New Font(RowZ("FontName").ToString(),
                                                       CSng(CSng(RowZ("FontSize")) / FaktorNaZgolemuvanje),
                                                       CType(CInt(RowZ("FontStyle")), FontStyle))
                                e.Graphics.DrawString(txt, myFont, brs, rct, sf)
                            End Using
                        End Using

                    Case ControlTypes.DataPictureBox
                        rct = New Rectangle(CInt(CInt(RowZ("Left")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Top")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Width")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Height")) / FaktorNaZgolemuvanje))
                        Dim nPanelBack As Integer
                        nPanelBack = CInt(RowZ("BackColor"))
                        If nPanelBack <> transparent AndAlso nPanelBack <> white Then
                            clrPanel = Color.FromArgb(nPanelBack)
                            Using brs As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), clrPanel, clrPanel, 25)
                                e.Graphics.FillRectangle(brs, rct)
                            End Using
                        End If
                        ' The data picture always prints My.Resources.imgUserPic stretched over
                        ' its box, after the optional background fill.
                        e.Graphics.DrawImage(My.Resources.imgUserPic, rct)

                    Case ControlTypes.FreePictureBox
                        rct = New Rectangle(CInt(CInt(RowZ("Left")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Top")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Width")) / FaktorNaZgolemuvanje), CInt(CInt(RowZ("Height")) / FaktorNaZgolemuvanje))
                        Dim nPanelBack As Integer
                        nPanelBack = CInt(RowZ("BackColor"))
                        ' Unlike the panel and data picture cases, only transparent is skipped
                        ' here, so a white background is still painted.
                        If nPanelBack <> transparent Then
                            clrPanel = Color.FromArgb(nPanelBack)
                            Using brs As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), clrPanel, clrPanel, 25)
                                e.Graphics.FillRectangle(brs, rct)
                            End Using
                        End If
                        ' The picture is drawn only when bytes are stored, and it is disposed as
                        ' soon as it has been drawn.
                        If Not RowZ("BackgroundImage") Is Nothing AndAlso Not IsDBNull(RowZ("BackgroundImage")) Then
                            Using imgPicture As Image = fnImageFromBytes(CType(RowZ("BackgroundImage"), Byte()))
                                e.Graphics.DrawImage(imgPicture, rct)
                            End Using
                        End If

                End Select
            Next

            ' After the page is drawn the counter advances. With TotalPages of 2, the first call
            ' prints the front and asks for another page, and the second prints the back and
            ' stops. With TotalPages of 1 only the front is printed.
            PageToPrint += 1

            If PageToPrint <= TotalPages Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch ex As Exception
            ' Any drawing error is shown in a message box naming this method, and the print job is
            ' cancelled.
            MsgBox($"{MethodBase.GetCurrentMethod().Name}, Exception: {ex.Message}")
            e.Cancel = True
        End Try
    End Sub
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Resets the counter at the start of every print or preview run so output starts again
        ' from the front side. Without it, a second run would resume at the page number left by
        ' the previous one.
        PageToPrint = 1
    End Sub

End Class
