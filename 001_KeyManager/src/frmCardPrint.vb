Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary

Public Class frmCardPrint
    ''' <summary>
    ''' Design table deserialized from the selected .idcard file, or Nothing until a file loads
    ''' successfully. PrintPage and subSetPrinterProperties do nothing while it is Nothing. Its rows
    ''' carry Name, FrontSide, Zorder, Tip and layout columns, and the row named 'Design' holds the
    ''' duplex and landscape flags.
    ''' </summary>
    Private dtDesign As DataTable
    ''' <summary>
    ''' Set in subSetPrinterProperties and true only when the design asks for duplex and the current
    ''' printer reports CanDuplex. It decides whether TotalPages is 1 or 2.
    ''' </summary>
    Private Duplex As Boolean
    ''' <summary>
    ''' Read from the 'Design' row. It swaps the card rectangle's width and height in PrintPage and
    ''' sets the page orientation.
    ''' </summary>
    Private Landscape As Boolean
    ''' <summary>
    ''' One-based page counter, reset in BeginPrint and advanced after each page. Page 1 draws
    ''' front-side rows and any later page draws back-side rows.
    ''' </summary>
    Private PageToPrint As Integer
    ''' <summary>
    ''' Either 1 or 2, depending on Duplex. PrintPage compares the advanced PageToPrint against it
    ''' to set HasMorePages.
    ''' </summary>
    Private TotalPages As Integer
    ''' <summary>
    ''' Card dimensions in millimetres. They are multiplied by the per-millimetre factors below to
    ''' size the whole-card rectangle.
    ''' </summary>
    Private Shadows Const CardLong = 86.0R
    Private Shadows Const CardShort = 55.5R
    ''' <summary>
    ''' Every stored Left, Top, Width, Height and FontSize in the design is divided by this factor
    ''' before drawing. For example, a Left of 150 becomes 100 and a FontSize of 12 becomes 8.
    ''' </summary>
    Private ReadOnly FaktorNaZgolemuvanje As Double = 1.5R
    ''' <summary>
    ''' Equals 100 / 25.4, so millimetres become hundredths of an inch. The 86 mm side works out to
    ''' about 338.6 units and the 55.5 mm side to about 218.5 units.
    ''' </summary>
    Private ReadOnly ScreenX_ppmm As Double = 3.937007874015748R 'x pixels per mm
    Private ReadOnly ScreenY_ppmm As Double = 3.937007874015748R 'y pixels per mm
    ''' <summary>
    ''' ARGB integers compared with the design's stored BackColor integers to decide whether a
    ''' background fill is skipped.
    ''' </summary>
    Private ReadOnly white As Integer = Color.White.ToArgb
    Private ReadOnly transparent As Integer = Color.Transparent.ToArgb
    ''' <summary>
    ''' User row that supplies any DataLabel field not handled specially, plus the Foto column for
    ''' DataPictureBox. Its values are read at render time, so the preview and the print show
    ''' whatever the row holds then.
    ''' </summary>
    Private ReadOnly rowUser As DataRow
    Private ReadOnly Department As String
    ''' <summary>
    ''' Card row that supplies Detail1, RedBr and the date columns used by DateTimeLabel.
    ''' </summary>
    Private ReadOnly rowCard As DataRow
    ''' <summary>
    ''' Stored as an integer in the design's DateTimeFormat column, so the member order fixes the
    ''' meaning: 0 is DateOnly, 1 is DateAndTime and 2 is TimeAndDate.
    ''' </summary>
    Private Enum DateTimeFormats
        DateOnly
        DateAndTime
        TimeAndDate
    End Enum
    ''' <summary>
    ''' Stored as an integer in the design's Tip column and cast back in PrintPage, so the member
    ''' order must stay fixed. NoControl and any unlisted value are skipped when printing.
    ''' </summary>
    Private Enum ControlTypes
        NoControl
        ShapedPanel
        DataLabel ' samo data
        DateTimeLabel ' samo DateTime
        DataPictureBox
        TextLabel
        FreePictureBox
    End Enum

    ''' <summary>
    ''' Keeps references to both rows and the department text for PrintPage, which reads them
    ''' whenever the preview or a print job renders a page.
    ''' </summary>
    Public Sub New(ByRef _rowUser As DataRow, _Department As String, ByRef _rowCard As DataRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        rowUser = _rowUser
        Department = _Department
        rowCard = _rowCard
        lblPrinter.Text = My.Resources.Printer
        lblDesign.Text = My.Resources.CardDesign
        btnPrint.Text = My.Resources.Print

    End Sub

    ''' <summary>
    ''' Fills the printer list first. It then makes sure the designs folder exists before
    ''' subFillDesignList enumerates it, because DirectoryInfo.GetFiles throws on a missing
    ''' directory. Filling the design list can select a design, which loads it through
    ''' tscomboDesign_SelectedIndexChanged.
    ''' </summary>
    Private Sub frmCardPrint_Load(ByVal sender As Object, e As EventArgs) Handles MyBase.Load
        'enlist the printers
        For Each Printer As String In PrinterSettings.InstalledPrinters
            tscomboPrinters.Items.Add(Printer)
        Next
        'check the dir card designs
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Card designs") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Card designs")
        End If
        subFillDesignList()
    End Sub

    ''' <summary>
    ''' Saves the chosen printer and design name to KeyManagerSettings. subFillDesignList reads the
    ''' design name back the next time the form opens.
    ''' </summary>
    Private Sub frmCardPrint_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        KeyManagerSettings.Printer = tscomboPrinters.Text
        KeyManagerSettings.CardPrintProject = tscomboDesign.Text
        Dispose()
    End Sub

    ''' <summary>
    ''' The printer name must be set before subSetPrinterProperties runs, because CanDuplex reflects
    ''' whichever printer is current. The preview is refreshed only when a design is loaded.
    ''' </summary>
    Private Sub tscomboPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscomboPrinters.SelectedIndexChanged
        PrintDocument1.PrinterSettings.PrinterName = tscomboPrinters.Text

        subSetPrinterProperties()
        If Not dtDesign Is Nothing Then
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    ''' <summary>
    ''' Any change of design reloads the table from its file and redraws the preview.
    ''' </summary>
    Private Sub tscomboDesign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscomboDesign.SelectedIndexChanged
        subOpenProject()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then prints the document held by the preview control. Any exception
    ''' is shown together with the method name and nothing is rethrown.
    ''' </summary>
    Private Sub tsbuttonPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            If MsgBox(My.Resources.PrintCardQuestion, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                PrintPreviewControl1.Document.Print()
            End If
        Catch ex As Exception
            MsgBox(String.Format("{0}, Exception: ,{1}", MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Zoom moves in steps of 0.2 and the check happens before adding, so a zoom of 4.9 can still
    ''' go up to 5.1.
    ''' </summary>
    Private Sub tsbuttonZoomIn_Click(sender As Object, e As EventArgs) Handles tsbuttonZoomIn.Click
        If PrintPreviewControl1.Zoom < 5 Then
            PrintPreviewControl1.Zoom += 0.2
        End If
    End Sub

    ''' <summary>
    ''' Zooming out stops once the zoom is at or below 0.3, so 0.4 can still drop to 0.2.
    ''' </summary>
    Private Sub tsbuttonZoomOut_Click(sender As Object, e As EventArgs) Handles tsbuttonZoomOut.Click
        If PrintPreviewControl1.Zoom > 0.3 Then
            PrintPreviewControl1.Zoom -= 0.2
        End If
    End Sub

    ''' <summary>
    ''' Runs at the start of both the preview render and the real print job, so each starts again
    ''' from the front side.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        PageToPrint = 1
    End Sub

    ''' <summary>
    ''' Renders one side of the card from dtDesign. Rows whose Name is '*' are excluded, and the
    ''' remaining rows are drawn in descending Zorder, so later rows paint over earlier ones. Each
    ''' row is drawn according to its Tip.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If dtDesign IsNot Nothing Then
            Try
                Dim drs() As DataRow
                Dim qSelect As String
                ' Page 1 selects FrontSide rows and every later page selects back-side rows. With
                ' TotalPages at 1, only the front is ever drawn.
                If PageToPrint = 1 Then
                    qSelect = "Name <> '*' AND FrontSide = TRUE"
                Else
                    qSelect = "Name <> '*' AND FrontSide = FALSE"
                End If

                Dim rectCardForeGround As Rectangle
                ' The whole-card rectangle starts at the page origin. In landscape it is about 339
                ' by 219 units after the Double-to-Integer conversion; in portrait the two sides
                ' swap.
                If Landscape Then
                    rectCardForeGround = New Rectangle(0, 0, CardLong * ScreenX_ppmm, CardShort * ScreenY_ppmm)
                Else
                    rectCardForeGround = New Rectangle(0, 0, CardShort * ScreenX_ppmm, CardLong * ScreenY_ppmm)
                End If

                Dim rectControl As Rectangle
                Dim StringToPrint As String
                Dim BackColor, foreColor As Color
                drs = dtDesign.Select(qSelect, "Zorder DESC")
                For Each rowDesign As DataRow In drs
                    Select Case CType(rowDesign("Tip"), ControlTypes)
                        Case ControlTypes.ShapedPanel
                            ' The shaped panel always covers the whole card rather than its own
                            ' Left/Top rectangle. Its colour fill is skipped for transparent and
                            ' also for white, and any background image is stretched over the full
                            ' card.
                            Dim backColorArgb As Integer = rowDesign("BackColor")
                            If backColorArgb <> transparent AndAlso backColorArgb <> white Then
                                BackColor = Color.FromArgb(backColorArgb)
                                ' A gradient brush whose start and end colours are equal paints a
                                ' solid colour. The small rectangle only sets the gradient
                                ' geometry, not the filled area.
                                Using brushBackGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), BackColor, BackColor, 25.0F)
                                    e.Graphics.FillRectangle(brushBackGround, rectCardForeGround)
                                End Using
                            End If
                            ' DataTable cells hold DBNull rather than Nothing when empty, so both
                            ' are checked before converting the bytes to an image.
                            If Not (rowDesign("BackgroundImage") Is Nothing OrElse IsDBNull(rowDesign("BackgroundImage"))) Then
                                Using imgBackground As Image = fnImageFromBytes(CType(rowDesign("BackgroundImage"), Byte()))
                                    e.Graphics.DrawImage(imgBackground, rectCardForeGround)
                                End Using
                            End If
                        Case ControlTypes.DataLabel
                            StringToPrint = ""
                            ' Chooses the text source. CardDetail reads the card's Detail1, RedBr
                            ' reads the card column of that name, and Department uses the passed
                            ' text. Any other DataItem is looked up as a column of the user row,
                            ' and a missing column throws, which cancels the print below.
                            Select Case rowDesign("DataItem").ToString
                                Case "CardDetail"
                                    StringToPrint = rowCard("Detail1").ToString
                                Case "RedBr"
                                    StringToPrint = rowCard(rowDesign("DataItem").ToString).ToString
                                Case "Department"
                                    StringToPrint = Department
                                Case Else
                                    StringToPrint = rowUser(rowDesign("DataItem").ToString).ToString
                            End Select
                            ' Empty values draw nothing, so neither font nor brush is created for
                            ' them.
                            If StringToPrint <> "" Then
                                foreColor = Color.FromArgb(CType(rowDesign("FontForeColor"), Integer))
                                ' Design coordinates are divided by the factor and rounded to
                                ' integers. For example, Left 150, Top 60, Width 300 and Height 45
                                ' give (100, 40, 200, 30).
                                rectControl = New Rectangle(rowDesign("Left") / FaktorNaZgolemuvanje, rowDesign("Top") / FaktorNaZgolemuvanje, rowDesign("Width") / FaktorNaZgolemuvanje, rowDesign("Height") / FaktorNaZgolemuvanje)
                                ' Make sure text is only printed within the area, even if there is too much text. 
                                Dim txtFormat As New StringFormat()
                                ' Only the horizontal part of the alignment is used; vertical
                                ' placement is always centred below. A value outside the nine
                                ' alignments leaves the default Near.
                                Select Case CType(rowDesign("TextAlign"), ContentAlignment)
                                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                                        txtFormat.Alignment = StringAlignment.Near
                                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                                        txtFormat.Alignment = StringAlignment.Center
                                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                                        txtFormat.Alignment = StringAlignment.Far
                                End Select
                                txtFormat.LineAlignment = StringAlignment.Center
                                ' Word trimming together with drawing into a rectangle keeps
                                ' overflowing text inside the control's area.
                                txtFormat.Trimming = StringTrimming.Word
                                Using brushForeGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 5, 5), foreColor, foreColor, 25.0F)
                                    Using myFont As Font = New Font(rowDesign("FontName").ToString, rowDesign("FontSize") / FaktorNaZgolemuvanje, CType(rowDesign("FontStyle"), FontStyle))
                                        ' Print text
                                        e.Graphics.DrawString(StringToPrint, myFont, brushForeGround, rectControl, txtFormat)
                                    End Using
                                End Using
                            End If
                        Case ControlTypes.DateTimeLabel
                            StringToPrint = ""
                            ' DateFormat holds three comma-separated parts that are joined with
                            ' the separator. For example, "dd,MM,yyyy" with "." gives
                            ' "dd.MM.yyyy". Fewer than three parts throws and cancels the print.
                            Dim DateTimeFormat As Integer = rowDesign("DateTimeFormat")
                            Dim DateSeparator As String = rowDesign("DateSeparator").ToString
                            Dim DateFormat As String = $"{rowDesign("DateFormat").ToString.Split(",")(0)}{DateSeparator}{rowDesign("DateFormat").ToString.Split(",")(1)}{DateSeparator}{rowDesign("DateFormat").ToString.Split(",")(2)}"
                            Dim strDateFormat As String = DateFormat
                            ' DateAndTime appends " HH:mm", giving "dd.MM.yyyy HH:mm", while
                            ' TimeAndDate prepends it. DateOnly and unknown values keep the date
                            ' pattern alone.
                            Select Case DateTimeFormat
                                Case DateTimeFormats.DateAndTime
                                    strDateFormat &= " " & "HH:mm"
                                Case DateTimeFormats.TimeAndDate
                                    strDateFormat = "HH:mm" & " " & strDateFormat

                            End Select

                            ' The value comes from the card column named by DataItem. A DBNull in
                            ' that column fails the cast to Date, and the catch below cancels the
                            ' page.
                            StringToPrint = Format(CType(rowCard(rowDesign("DataItem").ToString), Date), strDateFormat)
                            If StringToPrint <> "" Then
                                foreColor = Color.FromArgb(CType(rowDesign("FontForeColor"), Integer))
                                rectControl = New Rectangle(rowDesign("Left") / FaktorNaZgolemuvanje, rowDesign("Top") / FaktorNaZgolemuvanje, rowDesign("Width") / FaktorNaZgolemuvanje, rowDesign("Height") / FaktorNaZgolemuvanje)
                                ' Make sure text is only printed within the area, even if there is too much text. 
                                Dim txtFormat As New StringFormat()
                                Select Case CType(rowDesign("TextAlign"), ContentAlignment)
                                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                                        txtFormat.Alignment = StringAlignment.Near
                                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                                        txtFormat.Alignment = StringAlignment.Center
                                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                                        txtFormat.Alignment = StringAlignment.Far
                                End Select
                                txtFormat.LineAlignment = StringAlignment.Center
                                txtFormat.Trimming = StringTrimming.Word
                                Using brushForeGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 5, 5), foreColor, foreColor, 25.0F)
                                    Using myFont As Font = New Font(rowDesign("FontName").ToString, rowDesign("FontSize") / FaktorNaZgolemuvanje, CType(rowDesign("FontStyle"), FontStyle))
                                        ' Print text
                                        e.Graphics.DrawString(StringToPrint, myFont, brushForeGround, rectControl, txtFormat)
                                    End Using
                                End Using
                            End If
                        Case ControlTypes.DataPictureBox
                            ' Unlike the shaped panel, a white background is filled here; only
                            ' transparent is skipped.
                            rectControl = New Rectangle(rowDesign("Left") / FaktorNaZgolemuvanje, rowDesign("Top") / FaktorNaZgolemuvanje, rowDesign("Width") / FaktorNaZgolemuvanje, rowDesign("Height") / FaktorNaZgolemuvanje)
                            Dim backColorArgb As Integer = rowDesign("BackColor")
                            If backColorArgb <> transparent Then
                                BackColor = Color.FromArgb(backColorArgb)
                                Using brushBackGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), BackColor, BackColor, 25.0F)
                                    e.Graphics.FillRectangle(brushBackGround, rectControl)
                                End Using
                            End If

                            ' Scales the user's photo to fit inside the control while keeping its
                            ' aspect ratio, then centres it. An image that already fits is drawn
                            ' at its own size and never enlarged.
                            If Not (rowUser("Foto") Is Nothing OrElse IsDBNull(rowUser("Foto"))) Then
                                Using imgFoto As Image = fnImageFromBytes(CType(rowUser("Foto"), Byte()))
                                    Dim Width, Height As Double

                                    ' For a tall image, height is fitted first. Example: a 200x300
                                    ' image in a 100x120 box gives ratio 2.5, width 80 and height
                                    ' 120. If the fitted width is still too wide, width is fitted
                                    ' instead: a 400x200 image gives width 240, then ratio 4, so
                                    ' 100 by 50.
                                    If imgFoto.Height > rectControl.Height Then
                                        Height = imgFoto.Height / rectControl.Height
                                        Width = imgFoto.Width / Height
                                        Height = rectControl.Height
                                        If Width > rectControl.Width Then
                                            Width = imgFoto.Width / rectControl.Width
                                            Height = imgFoto.Height / Width
                                            Width = rectControl.Width
                                        End If
                                    ElseIf imgFoto.Width > rectControl.Width Then
                                        Width = imgFoto.Width / rectControl.Width
                                        Height = imgFoto.Height / Width
                                        Width = rectControl.Width
                                        If Height > rectControl.Height Then
                                            Height = imgFoto.Height / rectControl.Height
                                            Width = imgFoto.Width / Height
                                            Height = rectControl.Height
                                        End If
                                    Else
                                        Width = imgFoto.Width
                                        Height = imgFoto.Height
                                    End If
                                    ' Centres the fitted size in the control. In the 80x120 case
                                    ' inside a 100-wide box, the image starts 10 units from the
                                    ' left.
                                    Dim agleden As New Rectangle(rectControl.Left + (rectControl.Width - Width) / 2, rectControl.Top + (rectControl.Height - Height) / 2, Width, Height)
                                    e.Graphics.DrawImage(imgFoto, agleden)
                                End Using
                            End If

                        ' The picture comes from the design row itself and is stretched to the
                        ' control rectangle without keeping its aspect ratio.
                        Case ControlTypes.FreePictureBox
                            rectControl = New Rectangle(rowDesign("Left") / FaktorNaZgolemuvanje, rowDesign("Top") / FaktorNaZgolemuvanje, rowDesign("Width") / FaktorNaZgolemuvanje, rowDesign("Height") / FaktorNaZgolemuvanje)
                            Dim backColorArgb As Integer = rowDesign("BackColor")
                            If backColorArgb <> transparent Then
                                BackColor = Color.FromArgb(backColorArgb)
                                Using brushBackGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 10, 10), BackColor, BackColor, 25.0F)
                                    e.Graphics.FillRectangle(brushBackGround, rectControl)
                                End Using
                            End If

                            If Not (rowDesign("BackgroundImage") Is Nothing OrElse IsDBNull(rowDesign("BackgroundImage"))) Then
                                Using imgPicture As Image = fnImageFromBytes(CType(rowDesign("BackgroundImage"), Byte()))
                                    e.Graphics.DrawImage(imgPicture, rectControl)
                                End Using
                            End If

                        ' Static text stored in the design. Unlike the data labels, it is drawn
                        ' even when empty.
                        Case ControlTypes.TextLabel
                            StringToPrint = rowDesign("Text").ToString
                            foreColor = Color.FromArgb(CType(rowDesign("FontForeColor"), Integer))
                            rectControl = New Rectangle(rowDesign("Left") / FaktorNaZgolemuvanje, rowDesign("Top") / FaktorNaZgolemuvanje, rowDesign("Width") / FaktorNaZgolemuvanje, rowDesign("Height") / FaktorNaZgolemuvanje)
                            ' Make sure text is only printed within the area, even if there is too much text. 
                            Dim txtFormat As New StringFormat()
                            Select Case CType(rowDesign("TextAlign"), ContentAlignment)
                                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                                    txtFormat.Alignment = StringAlignment.Near
                                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                                    txtFormat.Alignment = StringAlignment.Center
                                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                                    txtFormat.Alignment = StringAlignment.Far
                            End Select
                            txtFormat.LineAlignment = StringAlignment.Center
                            txtFormat.Trimming = StringTrimming.Word
                            Using brushForeGround As Brush = New LinearGradientBrush(New Rectangle(50, 50, 5, 5), foreColor, foreColor, 25.0F)
                                Using myFont As Font = New Font(rowDesign("FontName").ToString, rowDesign("FontSize") / FaktorNaZgolemuvanje, CType(rowDesign("FontStyle"), FontStyle))
                                    ' Print text
                                    e.Graphics.DrawString(StringToPrint, myFont, brushForeGround, rectControl, txtFormat)
                                End Using
                            End Using
                        ' NoControl and any unrecognised Tip value draw nothing.
                        Case Else
                            Continue For 'ControlTypes.NoControl
                    End Select
                Next

                ' In duplex mode, page 1 moves the counter to 2 and HasMorePages stays true. After
                ' page 2 the counter reaches 3 and the job ends.
                PageToPrint += 1
                e.HasMorePages = PageToPrint <= TotalPages
            Catch ex As Exception
                ' Any drawing or data error aborts the whole job rather than skipping only the
                ' failing row.
                MsgBox("Error in PrintPage." & vbNewLine & ex.Message)
                e.Cancel = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists each .idcard file in the designs folder by its name without the extension. Selecting
    ''' an entry is what loads a design, through tscomboDesign_SelectedIndexChanged. With no saved
    ''' name the first entry is chosen; otherwise the saved name is assigned as the combo text.
    ''' </summary>
    Sub subFillDesignList()
        Dim di As New DirectoryInfo(My.Application.Info.DirectoryPath & "\Card designs")
        Dim aryFi As FileInfo() = di.GetFiles("*.idcard")
        For Each fi As FileInfo In aryFi
            ' Drops the last 7 characters, which is the length of ".idcard". For example,
            ' "Standard.idcard" becomes "Standard".
            tscomboDesign.Items.Add(Strings.Left(fi.Name, fi.Name.Length - 7))
        Next
        ' A non-zero item count converts to True, so an empty folder leaves no design selected and
        ' nothing loaded.
        If tscomboDesign.Items.Count Then
            If KeyManagerSettings.CardPrintProject = "" Then
                tscomboDesign.SelectedIndex = 0
            Else
                tscomboDesign.Text = KeyManagerSettings.CardPrintProject
            End If
        End If
    End Sub

    Private Sub tsbHelp_Click(sender As Object, e As EventArgs) Handles tsbHelp.Click
        ShowHelp(Me, "printonthecard")
    End Sub

    ''' <summary>
    ''' dtDesign is cleared first, so a failed read or cast leaves it Nothing and the preview draws
    ''' an empty page. The path is built from the combo text. After a successful load, the printer
    ''' settings are recomputed from the new design and the preview is redrawn.
    ''' </summary>
    Private Sub subOpenProject()
        Try
            dtDesign = Nothing
            Using inFileStream As New FileStream(My.Application.Info.DirectoryPath & "\Card designs\" & tscomboDesign.Text & ".idcard", FileMode.Open, FileAccess.Read)
                'A BinaryFormatter that converts the Byte data back into the original DataTable, with Columns and Rows.
                Dim myDeserializer As New BinaryFormatter With {.Binder = New CardDesignBinder}
                'Pass the deserializer the stream and cast the result back onto the dtDesign DataTable.
                dtDesign = CType(myDeserializer.Deserialize(inFileStream), DataTable)
                myDeserializer = Nothing
            End Using
            subSetPrinterProperties()
            PrintPreviewControl1.InvalidatePreview()
        Catch ex As Exception
            MsgBox(String.Format("{0}, Exception: ,{1}", MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Applies the design's duplex and orientation to PrintDocument1 and derives TotalPages. If no
    ''' 'Design' row exists, the previous Duplex and Landscape values are kept. This method is
    ''' called both after a design loads and after the printer changes.
    ''' </summary>
    Sub subSetPrinterProperties()
        Try
            If dtDesign Is Nothing Then
                Exit Sub
            End If
            Dim drs = dtDesign.Select("Name = 'Design'")
            Dim rowDriveru1 As DataRow = drs.FirstOrDefault
            If Not rowDriveru1 Is Nothing Then
                Duplex = CType(rowDriveru1("Duplex"), Boolean)
                Landscape = CType(rowDriveru1("Lanscape"), Boolean)
            End If
            ' Duplex is forced off when the printer cannot duplex, so TotalPages becomes 1 and
            ' only the front side prints. A landscape card flips on the horizontal edge and a
            ' portrait card on the vertical edge.
            If Duplex Then
                If PrintDocument1.PrinterSettings.CanDuplex Then
                    If Landscape Then
                        PrintDocument1.PrinterSettings.Duplex = System.Drawing.Printing.Duplex.Horizontal
                    Else
                        PrintDocument1.PrinterSettings.Duplex = System.Drawing.Printing.Duplex.Vertical
                    End If
                Else
                    Duplex = False
                    PrintDocument1.PrinterSettings.Duplex = System.Drawing.Printing.Duplex.Simplex
                End If
            Else
                Duplex = False
                PrintDocument1.PrinterSettings.Duplex = System.Drawing.Printing.Duplex.Simplex
            End If

            If Duplex Then
                TotalPages = 2
            Else
                TotalPages = 1
            End If

            ' Zero margins, one copy and the design's orientation are reapplied every time this
            ' runs, so a printer change does not lose them.
            PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)

            PrintDocument1.PrinterSettings.Copies = 1

            PrintDocument1.DefaultPageSettings.Landscape = Landscape
        Catch ex As Exception
            MsgBox("Error in subSetPrinterProperties " & vbNewLine & ex.Message)
        End Try
    End Sub
End Class
