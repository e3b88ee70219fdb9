' Exports a DataGridView to a Word file as a bordered table: Create opens a new package on disk,
' builds the body, then hands off to CreateTable, which walks the grid's visible columns in
' on-screen order and each row, writing text or, for byte-array cells, a picture. Pictures go
' through InsertAPicture, which stores the bytes as an image part, and GenerateRun, which builds
' the inline drawing that points at that part. The Document property is the state these methods
' share, so the table and picture methods only work while Create holds the package open.
Imports System.Drawing
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Office2010.Drawing
Imports F = DocumentFormat.OpenXml.Drawing

Partial Public Class DataGridViewToWord

    ''' <summary>
    ''' OpenXmlWordDoc
    ''' </summary>
    Public Property Document As WordprocessingDocument

    ''' <summary>
    ''' Datagridview
    ''' </summary>
    Public Property Source As DataGridView

    ''' <summary>
    ''' PageOrientation
    ''' </summary>
    Public Property PageOrientation As PageOrientationValues = PageOrientationValues.Portrait

    ''' <summary>
    ''' Property to setup header text
    ''' </summary>
    Public Property HeaderText As String = String.Empty

    ''' <summary>
    ''' Property to setup footer text
    ''' </summary>
    Public Property FooterText As String = String.Empty

    ''' <summary>
    ''' Property to setup document FileName
    ''' </summary>
    Public Property FileName As String = String.Empty

    ''' <summary>
    ''' Create table and save document to disk
    ''' </summary>
    ''' <param name="filepath">Save file to disk path</param>
    ''' <param name="dgv">Datagridview Object</param>
    Public Sub Create(Optional filepath As String = Nothing, Optional dgv As DataGridView = Nothing)
        ' Arguments only override the properties when supplied, so a caller can set Source and
        ' FileName beforehand and call Create with no arguments.
        If dgv IsNot Nothing Then Source = dgv
        If filepath IsNot Nothing Then FileName = filepath
        Using wordDoc = WordprocessingDocument.Create(FileName, WordprocessingDocumentType.Document)
            ' CreateTable and InsertAPicture reach the package through this property, so it must
            ' be set before they run; once the Using block ends, the package it points to is
            ' closed.
            Document = wordDoc
            Dim mainPart As MainDocumentPart = Document.AddMainDocumentPart()
            ' The body must exist before CreateTable runs, because the table is appended to
            ' Document.Body.
            mainPart.Document = New DocumentFormat.OpenXml.Wordprocessing.Document()
            mainPart.Document.AppendChild(New Body())
            ' The table is built first, and CreateTable may switch PageOrientation to Landscape,
            ' so the header and footer steps that follow see the updated value.
            CreateTable()
            ApplyHeader()
            ApplyFooter()
            ' Saving happens inside the Using block, before the package is disposed.
            Document.Save()
        End Using
    End Sub

    ''' <summary>
    ''' Builds a full-width table with single-line borders on every edge and between cells, adds one
    ''' header row, then adds one row per data row, and appends the table to the body.
    ''' </summary>
    Private Sub CreateTable()
        Dim table As Table = New Table()
        Dim borders As TableBorders = New TableBorders(New TopBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            }, New BottomBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            }, New LeftBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            }, New RightBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            }, New InsideHorizontalBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            }, New InsideVerticalBorder() With {
                .Val = BorderValues.Single,
                .Size = 1
            })

        ' A percentage-typed width of "100%" makes the table span the page width, whichever
        ' orientation is used.
        Dim tableProperties As TableProperties = New TableProperties(New TableWidth() With {
                .Width = "100%",
                .Type = TableWidthUnitValues.Pct
            }, borders)
        table.AppendChild(tableProperties)

        ' Maps each visible column's Index to its DisplayIndex; hidden columns are left out of
        ' both the header and the data rows.
        Dim lo As New Dictionary(Of Integer, Integer)()
        For Each colm As DataGridViewColumn In Me.Source.Columns
            If colm.Visible Then
                lo.Add(colm.Index, colm.DisplayIndex)
            End If
        Next

        ' Sorting by DisplayIndex gives the order the user sees. For example, columns with Index
        ' 0, 1, 2 and DisplayIndex 2, 0, 1 are written in the order 1, 2, 0.
        Dim newDic As Dictionary(Of Integer, Integer) = lo.OrderBy(Function(x) x.Value).ToDictionary(Function(x) x.Key, Function(x) x.Value)
        ' Four or more visible columns switch to Landscape; with three or fewer the property keeps
        ' its existing value, because nothing here sets it back to Portrait.
        If newDic.Count > 3 Then Me.PageOrientation = PageOrientationValues.Landscape

        ' Add Header
        Dim thr As TableRow = New TableRow()
        ' Header cells follow the same key order as the data cells, so every column heading sits
        ' above its values.
        For Each colm As Integer In newDic.Keys
            Dim tc As TableCell = New TableCell()

            tc.Append(New TableCellProperties(New TableCellWidth()))
            tc.Append(New Paragraph(
            New Run(
            New Text(Source.Columns(colm).HeaderText))))
            thr.Append(tc)
        Next
        table.Append(thr)

        ' Insert the data
        For Each row As DataGridViewRow In Source.Rows
            ' Skips the grid's blank new-row placeholder, so it does not appear as an empty table
            ' row.
            If row.IsNewRow Then Continue For
            Dim tr As TableRow = New TableRow()
            For Each colm As Integer In newDic.Keys
                Dim tc As TableCell = New TableCell()
                ' Null and DBNull values both fall through to an empty text run, so every row
                ' still has one cell per visible column.
                If Not IsDBNull(row.Cells(colm).Value) AndAlso row.Cells(colm).Value IsNot Nothing Then
                    ' The test uses the column's declared ValueType, not the runtime value, so
                    ' only byte-array columns are rendered as centred pictures.
                    If row.Cells(colm).ValueType Is GetType(Byte()) Then
                        tc.Append(New TableCellProperties(New TableCellWidth()))
                        tc.Append(New Paragraph(New ParagraphProperties(
                            New Justification() With {
                            .Val = JustificationValues.Center
                            }), InsertAPicture(CType(row.Cells(colm).Value, Byte())))) ' Add image
                    Else
                        tc.Append(New Paragraph(
                        New Run(
                        New Text(row.Cells(colm).Value.ToString())
                        )))
                    End If
                Else
                    ' Writes an empty text run so the cell still contains a paragraph.
                    tc.Append(New Paragraph(
                        New Run(
                        New Text(String.Empty))))
                End If
                tr.Append(tc)
            Next
            table.Append(tr)
        Next

        Document.MainDocumentPart.Document.Body.Append(table)
    End Sub

    ''' <summary>
    ''' Adds the bytes as a new image part and returns a Run that displays it. It needs Document to
    ''' be open, so it is only usable during Create.
    ''' </summary>
    Public Function InsertAPicture(byteArray As Byte()) As Run
        Dim mainPart As MainDocumentPart = Document.MainDocumentPart
        Dim imagePart As ImagePart = mainPart.AddImagePart(ImagePartType.Jpeg)
        Dim img As System.Drawing.Image
        ' The image is decoded only to read its Width and Height. The raw bytes are fed to the
        ' part separately from a fresh stream.
        Using ms As New MemoryStream(byteArray)
            img = System.Drawing.Image.FromStream(ms)
        End Using
        Using ms As New MemoryStream(byteArray)
            imagePart.FeedData(ms)
        End Using
        ' The Using block disposes the decoded image once GenerateRun has read its size.
        Using img
            Return GenerateRun(mainPart.GetIdOfPart(imagePart), img)
        End Using
    End Function

    ''' <summary>
    ''' Assembles the inline DrawingML tree of Drawing, Inline, Graphic, GraphicData and Picture,
    ''' with the blip embedding the image part through relationshipId.
    ''' </summary>
    Private Function GenerateRun(relationshipId As String, img As System.Drawing.Image) As Run
        Dim run As New Run()
        Dim drawing As New DocumentFormat.OpenXml.Wordprocessing.Drawing()
        Dim inline = New DocumentFormat.OpenXml.Drawing.Wordprocessing.Inline() With {
                .DistanceFromTop = 0UI,
                .DistanceFromBottom = 0UI,
                .DistanceFromLeft = 0UI,
                .DistanceFromRight = 0UI
            }
        ' Pixels are converted to EMUs at 9525 per pixel (96 per inch), so a 200×100 image becomes
        ' 1,905,000×952,500.
        Dim extent = New DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent() With {
                .Cx = CLng(img.Width * 9525),
                .Cy = CLng(img.Height * 9525)
            }
        ' The part was added just before this call, so the count gives the first picture Id 1, the
        ' second 2, and so on.
        Dim docProp = New DocumentFormat.OpenXml.Drawing.Wordprocessing.DocProperties() With {
                .Id = CUInt(Document.MainDocumentPart.ImageParts.Count()),
                .Name = relationshipId
            }
        ' NoChangeAspect keeps the picture locked to its proportions when it is resized.
        Dim list = New F.GraphicFrameLocks() With {
                .NoChangeAspect = True
            }
        list.AddNamespaceDeclaration("a", "http://schemas.openxmlformats.org/drawingml/2006/main")
        Dim graphic = New F.Graphic()
        graphic.AddNamespaceDeclaration("a", "http://schemas.openxmlformats.org/drawingml/2006/main")
        Dim graphicData = New F.GraphicData() With {
                .Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"
            }
        Dim picture = New F.Pictures.Picture()
        picture.AddNamespaceDeclaration("pic", "http://schemas.openxmlformats.org/drawingml/2006/picture")
        Dim nonVisualProperties = New F.Pictures.NonVisualPictureProperties()
        Dim nonVisualDrawingProperties = New F.Pictures.NonVisualDrawingProperties() With {
                .Id = 0UI,
                .Name = relationshipId & ".jpg"
            }
        Dim nonVisualDrawingProperties2 = New F.Pictures.NonVisualPictureDrawingProperties()
        nonVisualProperties.Append(nonVisualDrawingProperties)
        nonVisualProperties.Append(nonVisualDrawingProperties2)
        Dim blipFill = New F.Pictures.BlipFill()
        ' Embed must match the relationship Id of the image part, otherwise the picture has no
        ' data.
        Dim blip = New F.Blip() With {
                .Embed = relationshipId
            }
        Dim blipExtensionList = New F.BlipExtensionList()
        Dim blipExtension = New F.BlipExtension() With {
                .Uri = "{28A0092B-C50C-407E-A947-70E740481C1C}"
            }
        ' This extension holds UseLocalDpi set to False.
        Dim useLocalDpi = New UseLocalDpi() With {
                .Val = False
            }
        useLocalDpi.AddNamespaceDeclaration("a14", "http://schemas.microsoft.com/office/drawing/2010/main")
        blipExtension.Append(useLocalDpi)
        blipExtensionList.Append(blipExtension)
        blip.Append(blipExtensionList)
        ' Stretch with an empty FillRectangle makes the image fill the shape's whole area.
        Dim streT = New F.Stretch()
        Dim fillRectangle = New F.FillRectangle()
        streT.Append(fillRectangle)
        blipFill.Append(blip)
        blipFill.Append(streT)
        Dim shapeProperties = New F.Pictures.ShapeProperties()
        Dim transformation = New F.Transform2D()
        ' The transform repeats the same EMU size as the Inline extent, placed at offset 0,0.
        Dim offset = New F.Offset With {
                .X = 0L,
                .Y = 0L
            }
        Dim extents = New F.Extents() With {
                .Cx = CLng(img.Width * 9525),
                .Cy = CLng(img.Height * 9525)
            }
        transformation.Append(offset)
        transformation.Append(extents)
        Dim presetGeometry = New F.PresetGeometry() With {
                .Preset = F.ShapeTypeValues.Rectangle
            }
        Dim adjustList = New F.AdjustValueList()
        presetGeometry.Append(adjustList)
        shapeProperties.Append(transformation)
        shapeProperties.Append(presetGeometry)
        picture.Append(nonVisualProperties)
        picture.Append(blipFill)
        picture.Append(shapeProperties)
        graphicData.Append(picture)
        graphic.Append(graphicData)
        inline.Append(extent)
        inline.Append(docProp)
        inline.Append(graphic)
        drawing.Append(inline)
        ' The finished Run is placed inside a centred paragraph by CreateTable.
        run.Append(drawing)
        Return run
    End Function
End Class
