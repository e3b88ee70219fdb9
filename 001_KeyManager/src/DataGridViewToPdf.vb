''' <summary>
''' Writes the visible rows and columns of a grid as a table into a PDF document (MigraDoc), with a
''' title, a page header and a page footer. The page turns to landscape when the columns do not
''' fit the width of a portrait A4 page.
''' </summary>
Public Class DataGridViewToPdf

    ''' <summary>
    ''' MigraDoc document, built by CreateDocument
    ''' </summary>
    Public Property Document As MigraDoc.DocumentObjectModel.Document

    ''' <summary>
    ''' Datagridview
    ''' </summary>
    Public Property Source As DataGridView

    ''' <summary>
    ''' Column widths in millimetres, keyed by the grid column's Name
    ''' </summary>
    Public Property FixedColumnsSizes As New Dictionary(Of String, Double)

    ''' <summary>
    ''' Least width in millimetres of a column without a fixed size; when the columns at these
    ''' widths do not fit a portrait page, the page is landscape
    ''' </summary>
    Public Property MinWIdthToLandscape As Double

    ''' <summary>
    ''' Property to setup header text
    ''' </summary>
    Public Property HeaderText As String = String.Empty

    ''' <summary>
    ''' Property to setup footer text
    ''' </summary>
    Public Property FooterText As String = String.Empty

    ''' <summary>
    ''' Title above the table
    ''' </summary>
    Public Property Title As String = String.Empty

    Private Const PageMargin As Double = 15
    Private Const A4Short As Double = 210
    Private Const A4Long As Double = 297

    ''' <summary>
    ''' PDFsharp reads font files itself; set once, with the same instance, as PDFsharp asks.
    ''' </summary>
    Private Shared ReadOnly FontResolver As New PdfFontResolver

    ''' <summary>
    ''' Build the document from the grid
    ''' </summary>
    ''' <param name="dgv">Datagridview Object</param>
    Public Sub CreateDocument(Optional dgv As DataGridView = Nothing)
        If dgv IsNot Nothing Then Source = dgv
        If PdfSharp.Fonts.GlobalFontSettings.FontResolver IsNot FontResolver Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = FontResolver

        ' Visible columns in on-screen order, as DataGridViewToWord takes them.
        Dim cols As List(Of DataGridViewColumn) = (From c As DataGridViewColumn In Source.Columns Where c.Visible Order By c.DisplayIndex).ToList()

        Dim fixedSum As Double = 0
        Dim freeCount As Integer = 0
        For Each colm As DataGridViewColumn In cols
            If FixedColumnsSizes IsNot Nothing AndAlso FixedColumnsSizes.ContainsKey(colm.Name) Then fixedSum += FixedColumnsSizes(colm.Name) Else freeCount += 1
        Next
        ' Example: fixed 150 mm and two free columns of at least 25 mm need 200 mm, more than the
        ' 180 mm of a portrait page, so the page is landscape (267 mm).
        Dim landscape As Boolean = fixedSum + freeCount * MinWIdthToLandscape > A4Short - 2 * PageMargin
        Dim usable As Double = If(landscape, A4Long, A4Short) - 2 * PageMargin
        Dim freeWidth As Double = 0
        If freeCount > 0 Then freeWidth = Math.Max(Math.Max(MinWIdthToLandscape, (usable - fixedSum) / freeCount), 10)
        ' Columns wider together than the page are narrowed in proportion.
        Dim scale As Double = Math.Min(1, usable / Math.Max(1, fixedSum + freeCount * freeWidth))

        Document = New MigraDoc.DocumentObjectModel.Document()
        Document.Info.Title = Title
        Document.Styles(MigraDoc.DocumentObjectModel.StyleNames.Normal).Font.Name = "Arial"
        Document.Styles(MigraDoc.DocumentObjectModel.StyleNames.Normal).Font.Size = 9

        Dim sec As MigraDoc.DocumentObjectModel.Section = Document.AddSection()
        sec.PageSetup = Document.DefaultPageSetup.Clone()
        ' An A4 page, its long side across when landscape.
        sec.PageSetup.PageWidth = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(If(landscape, A4Long, A4Short))
        sec.PageSetup.PageHeight = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(If(landscape, A4Short, A4Long))
        sec.PageSetup.LeftMargin = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin)
        sec.PageSetup.RightMargin = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin)
        sec.PageSetup.TopMargin = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin + 5)
        sec.PageSetup.BottomMargin = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin + 5)
        sec.PageSetup.HeaderDistance = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin / 2)
        sec.PageSetup.FooterDistance = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(PageMargin / 2)

        If HeaderText <> "" Then sec.Headers.Primary.AddParagraph(HeaderText)
        If FooterText <> "" Then sec.Footers.Primary.AddParagraph(FooterText)
        If Title <> "" Then
            Dim p As MigraDoc.DocumentObjectModel.Paragraph = sec.AddParagraph(Title)
            p.Format.Font.Size = 14
            p.Format.Font.Bold = True
            p.Format.SpaceAfter = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(4)
        End If

        Dim table As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable()
        table.Borders.Width = 0.5
        Dim widths As New List(Of Double)
        For Each colm As DataGridViewColumn In cols
            Dim w As Double = If(FixedColumnsSizes IsNot Nothing AndAlso FixedColumnsSizes.ContainsKey(colm.Name), FixedColumnsSizes(colm.Name), freeWidth) * scale
            widths.Add(w)
            table.AddColumn(MigraDoc.DocumentObjectModel.Unit.FromMillimeter(w))
        Next

        ' Add Header, repeated on every page
        Dim hr As MigraDoc.DocumentObjectModel.Tables.Row = table.AddRow()
        hr.HeadingFormat = True
        hr.Format.Font.Bold = True
        hr.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        For i As Integer = 0 To cols.Count - 1
            hr.Cells(i).AddParagraph(cols(i).HeaderText)
        Next

        ' Insert the data
        For Each row As DataGridViewRow In Source.Rows
            If row.IsNewRow OrElse Not row.Visible Then Continue For
            Dim tr As MigraDoc.DocumentObjectModel.Tables.Row = table.AddRow()
            For i As Integer = 0 To cols.Count - 1
                Dim cell As DataGridViewCell = row.Cells(cols(i).Index)
                If TypeOf cell.Value Is Byte() Then
                    ' A picture (the user photo) fills the column width.
                    Dim img As MigraDoc.DocumentObjectModel.Shapes.Image = tr.Cells(i).AddParagraph().AddImage("base64:" & Convert.ToBase64String(CType(cell.Value, Byte())))
                    img.LockAspectRatio = True
                    img.Width = MigraDoc.DocumentObjectModel.Unit.FromMillimeter(Math.Max(1, widths(i) - 2))
                ElseIf cell.Value Is Nothing OrElse IsDBNull(cell.Value) OrElse TypeOf cols(i) Is DataGridViewImageColumn Then
                    tr.Cells(i).AddParagraph(String.Empty)
                Else
                    ' The text as the grid shows it (its column formats apply).
                    tr.Cells(i).AddParagraph(cell.FormattedValue.ToString())
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Render the document and save it to disk
    ''' </summary>
    ''' <param name="fileName">Save file to disk path</param>
    ''' <param name="openFile">Open the file with its program afterwards</param>
    Public Sub Save(fileName As String, openFile As Boolean)
        If Document Is Nothing Then CreateDocument()
        Dim renderer As New MigraDoc.Rendering.PdfDocumentRenderer() With {.Document = Document}
        renderer.RenderDocument()
        renderer.PdfDocument.Save(fileName)
        If openFile Then Process.Start(fileName)
    End Sub

    ''' <summary>
    ''' Print the document: it is saved to a temporary file and handed to the program that prints
    ''' PDF files on this computer (on Windows its "print" verb; elsewhere CUPS, which prints PDF
    ''' files itself, to the default printer).
    ''' </summary>
    Public Sub Print()
        Dim fileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), String.Format("{0:yyyyMMdd_HHmmss}_{1}.pdf", Now, Guid.NewGuid().ToString("N")))
        Save(fileName, False)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start(New ProcessStartInfo("lp", """" & fileName & """") With {.UseShellExecute = False})
            Exit Sub
        End If
        Process.Start(New ProcessStartInfo(fileName) With {.Verb = "print", .UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Every font family is served from one regular and one bold TrueType file: Arial on Windows,
    ''' DejaVu Sans elsewhere (Debian package fonts-dejavu-core).
    ''' </summary>
    Private Class PdfFontResolver
        Implements PdfSharp.Fonts.IFontResolver

        Private Shared ReadOnly RegularFiles As String() = {
            System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"),
            "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"}
        Private Shared ReadOnly BoldFiles As String() = {
            System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arialbd.ttf"),
            "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf"}

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            ' Italic is simulated by slanting the regular face.
            Return New PdfSharp.Fonts.FontResolverInfo(If(bold, "Bold", "Regular"), False, italic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            For Each f As String In If(faceName = "Bold", BoldFiles, RegularFiles)
                If System.IO.File.Exists(f) Then Return System.IO.File.ReadAllBytes(f)
            Next
            Throw New System.IO.FileNotFoundException("No TrueType font file: " & String.Join(", ", If(faceName = "Bold", BoldFiles, RegularFiles)))
        End Function
    End Class

End Class
