''' <summary>
''' A PrintPreviewControl that gives its document back its own PrintController once the preview is
''' drawn, as the .NET Framework's control does. Mono's control leaves its preview controller on the
''' document, so a later Document.Print() only draws the preview again and no page reaches the
''' printer. Mono's printer pages also clip text drawn in a layout rectangle in the wrong units, so
''' that most of a card's texts never print; the document's pages are drawn on an image of the page
''' first, as the preview draws them, and the image is printed.
''' </summary>
Friend Class DocumentPrintPreviewControl
    Inherits System.Windows.Forms.PrintPreviewControl

    Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
        Dim ownController As Printing.PrintController = If(Document Is Nothing, Nothing, Document.PrintController)
        MyBase.OnPaint(pevent)
        If Document IsNot Nothing Then Document.PrintController = If(TypeOf ownController Is PageImagePrintController, ownController, New PageImagePrintController(ownController))
    End Sub

    Private Class PageImagePrintController
        Inherits Printing.PrintController

        Private ReadOnly printer As Printing.PrintController
        Private printerPage As Graphics
        Private page As Bitmap

        Public Sub New(printer As Printing.PrintController)
            Me.printer = If(printer, New Printing.StandardPrintController)
        End Sub

        Public Overrides Sub OnStartPrint(document As Printing.PrintDocument, e As Printing.PrintEventArgs)
            printer.OnStartPrint(document, e)
        End Sub

        ''' <summary>An image of the page at three pixels to a hundredth of an inch, drawn on in hundredths of an inch as a
        ''' printer page is: its resolution is the page's hundred units an inch (so fonts keep their size) scaled three times.</summary>
        Public Overrides Function OnStartPage(document As Printing.PrintDocument, e As Printing.PrintPageEventArgs) As Graphics
            printerPage = printer.OnStartPage(document, e)
            page = New Bitmap(e.PageBounds.Width * 3, e.PageBounds.Height * 3)
            page.SetResolution(100, 100)
            Dim g As Graphics = Graphics.FromImage(page)
            g.ScaleTransform(3, 3)
            Return g
        End Function

        Public Overrides Sub OnEndPage(document As Printing.PrintDocument, e As Printing.PrintPageEventArgs)
            e.Graphics.Dispose()
            printerPage.DrawImage(page, e.PageBounds)
            page.Dispose()
            printer.OnEndPage(document, e)
        End Sub

        Public Overrides Sub OnEndPrint(document As Printing.PrintDocument, e As Printing.PrintEventArgs)
            printer.OnEndPrint(document, e)
        End Sub
    End Class

End Class
