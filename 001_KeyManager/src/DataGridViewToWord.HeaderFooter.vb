Partial Public Class DataGridViewToWord

    ''' <summary>
    ''' Puts HeaderText into the page header of the document.
    ''' </summary>
    Private Sub ApplyHeader()
        If String.IsNullOrEmpty(HeaderText) Then Exit Sub
        Dim mainPart As DocumentFormat.OpenXml.Packaging.MainDocumentPart = Document.MainDocumentPart
        Dim headerPart As DocumentFormat.OpenXml.Packaging.HeaderPart = mainPart.AddNewPart(Of DocumentFormat.OpenXml.Packaging.HeaderPart)()
        headerPart.Header = New DocumentFormat.OpenXml.Wordprocessing.Header(TextParagraph(HeaderText))
        headerPart.Header.Save()
        ' References come first in the section properties, the header ones before the footer ones.
        SectionProperties().PrependChild(New DocumentFormat.OpenXml.Wordprocessing.HeaderReference() With {
            .Type = DocumentFormat.OpenXml.Wordprocessing.HeaderFooterValues.Default,
            .Id = mainPart.GetIdOfPart(headerPart)})
    End Sub

    ''' <summary>
    ''' Puts FooterText into the page footer of the document.
    ''' </summary>
    Private Sub ApplyFooter()
        If String.IsNullOrEmpty(FooterText) Then Exit Sub
        Dim mainPart As DocumentFormat.OpenXml.Packaging.MainDocumentPart = Document.MainDocumentPart
        Dim footerPart As DocumentFormat.OpenXml.Packaging.FooterPart = mainPart.AddNewPart(Of DocumentFormat.OpenXml.Packaging.FooterPart)()
        footerPart.Footer = New DocumentFormat.OpenXml.Wordprocessing.Footer(TextParagraph(FooterText))
        footerPart.Footer.Save()
        Dim sectPr As DocumentFormat.OpenXml.Wordprocessing.SectionProperties = SectionProperties()
        ' After the header reference; with none, InsertAfter(x, Nothing) puts it first.
        sectPr.InsertAfter(New DocumentFormat.OpenXml.Wordprocessing.FooterReference() With {
            .Type = DocumentFormat.OpenXml.Wordprocessing.HeaderFooterValues.Default,
            .Id = mainPart.GetIdOfPart(footerPart)},
            sectPr.Elements(Of DocumentFormat.OpenXml.Wordprocessing.HeaderReference)().LastOrDefault())
    End Sub

    Private Shared Function TextParagraph(text As String) As DocumentFormat.OpenXml.Wordprocessing.Paragraph
        Return New DocumentFormat.OpenXml.Wordprocessing.Paragraph(
            New DocumentFormat.OpenXml.Wordprocessing.Run(
            New DocumentFormat.OpenXml.Wordprocessing.Text(text)))
    End Function

    ''' <summary>
    ''' The section properties at the end of the body, made on first use with an A4 page in
    ''' PageOrientation (sizes in twentieths of a point).
    ''' </summary>
    Private Function SectionProperties() As DocumentFormat.OpenXml.Wordprocessing.SectionProperties
        Dim body As DocumentFormat.OpenXml.Wordprocessing.Body = Document.MainDocumentPart.Document.Body
        Dim sectPr As DocumentFormat.OpenXml.Wordprocessing.SectionProperties = body.GetFirstChild(Of DocumentFormat.OpenXml.Wordprocessing.SectionProperties)()
        If sectPr Is Nothing Then
            Dim landscape As Boolean = PageOrientation = DocumentFormat.OpenXml.Wordprocessing.PageOrientationValues.Landscape
            sectPr = body.AppendChild(New DocumentFormat.OpenXml.Wordprocessing.SectionProperties(
                New DocumentFormat.OpenXml.Wordprocessing.PageSize() With {
                    .Width = CUInt(If(landscape, 16838, 11906)),
                    .Height = CUInt(If(landscape, 11906, 16838)),
                    .Orient = PageOrientation},
                New DocumentFormat.OpenXml.Wordprocessing.PageMargin() With {
                    .Top = 1134, .Bottom = 1134, .Left = 1134UI, .Right = 1134UI, .Header = 567UI, .Footer = 567UI}))
        End If
        Return sectPr
    End Function

End Class
