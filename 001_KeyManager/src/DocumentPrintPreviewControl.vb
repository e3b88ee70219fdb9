''' <summary>
''' A PrintPreviewControl that gives its document back its own PrintController once the preview is
''' drawn, as the .NET Framework's control does. Mono's control leaves its preview controller on the
''' document, so a later Document.Print() only draws the preview again and no page reaches the
''' printer.
''' </summary>
Friend Class DocumentPrintPreviewControl
    Inherits System.Windows.Forms.PrintPreviewControl

    Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
        Dim ownController As Printing.PrintController = If(Document Is Nothing, Nothing, Document.PrintController)
        MyBase.OnPaint(pevent)
        If Document IsNot Nothing Then Document.PrintController = ownController
    End Sub

End Class
