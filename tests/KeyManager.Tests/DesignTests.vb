' Card design: a design with each kind of item is saved through the form's own code and opened again,
' and a saved design prints at the size its preview shows.
Public Class DesignTests

    Private Shared Function CallPrivate(frm As frmCardDesign, name As String, ParamArray args() As Object) As Object
        Return GetType(frmCardDesign).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, args)
    End Function

    ''' <summary>Kind, name, bounds, text and stacking place of every item on a face.</summary>
    Private Shared Function Items(face As Control) As List(Of String)
        Return (From c As Control In face.Controls
                Select String.Join("|", c.GetType().Name, c.Name, c.Bounds.ToString(), c.Text, face.Controls.GetChildIndex(c).ToString())).ToList()
    End Function

    <Fact>
    Public Sub SavedDesignOpensAgainUnchanged()
        StartMsgBoxCatcher()
        Dim file As String = Path.Combine(Path.GetTempPath(), "DesignTests.idcard")
        Using frm As New frmCardDesign
            frm.Show()
            frm.tsmiUserName.PerformClick()
            frm.tsmiStart.PerformClick()
            frm.btnTextField.PerformClick()
            frm.btnUserImage.PerformClick()
            frm.btnImage.PerformClick()
            ' The free picture (selected as the last one added) goes behind the others.
            frm.btnSendToBack.PerformClick()
            frm.spanelFront.Controls("Name_tabFront").Location = New Point(40, 70)
            frm.spanelFront.BackColor = Color.LightBlue
            Dim before As List(Of String) = Items(frm.spanelFront)
            Assert.Equal(5, before.Count)
            ' Every toolbar shows, the label-text box keeps its width, and the text item is as high as its side's font.
            Dim toolbars As Control = frm.ToolStripContainer1.TopToolStripPanel
            Assert.All(toolbars.Controls.Cast(Of Control), Sub(t) Assert.InRange(t.Bottom, 1, toolbars.Height))
            Assert.Equal(250, frm.tstextLabelText.Width)
            Assert.InRange(frm.spanelFront.Controls.OfType(Of TextLabel).Single.Height, frm.spanelFront.Font.Height, 100)

            Assert.True(CBool(CallPrivate(frm, "fnSaveProject", file)))
            CallPrivate(frm, "subClearDesign")
            Assert.Empty(frm.spanelFront.Controls)
            Assert.True(CBool(CallPrivate(frm, "fnOpenProject", file)))

            Assert.Equal(before, Items(frm.spanelFront))
            Assert.Equal(Color.LightBlue.ToArgb(), frm.spanelFront.BackColor.ToArgb())
        End Using
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub PrintedCardHasThePreviewSize()
        StartMsgBoxCatcher()
        Dim designs As String = Path.Combine(Path.GetDirectoryName(GetType(frmCardPrint).Assembly.Location), "Card designs")
        Directory.CreateDirectory(designs)
        Using frm As New frmCardDesign
            frm.Show()
            frm.spanelFront.BackColor = Color.LightBlue
            Assert.True(CBool(CallPrivate(frm, "fnSaveProject", Path.Combine(designs, "DesignTests print.idcard"))))
        End Using
        KeyManagerSettings.CardPrintProject = "DesignTests print"
        Dim printed As New Printing.PreviewPrintController
        Using frm As New frmCardPrint(Nothing, "", Nothing)
            frm.PrintDocument1.PrintController = printed
            frm.Show()
            frm.Refresh()
            Application.DoEvents()
            frm.btnPrint.PerformClick()
        End Using
        ' The card's background (86 x 55.5 mm) on a page of hundredths of an inch.
        Dim page As Bitmap = CType(printed.GetPreviewPageInfo().Single.Image, Bitmap)
        Dim blue = (From x In Enumerable.Range(0, page.Width) From y In Enumerable.Range(0, page.Height)
                    Let c = page.GetPixel(x, y) Where c.R < 200 AndAlso c.B > 200 Select New Point(x, y)).ToList()
        Dim sides = {blue.Max(Function(p) p.X) - blue.Min(Function(p) p.X) + 1, blue.Max(Function(p) p.Y) - blue.Min(Function(p) p.Y) + 1}
        Assert.InRange(sides.Max, 335, 342)
        Assert.InRange(sides.Min, 215, 222)
        Assert.Empty(MsgBoxTexts.Skip(1))
    End Sub

End Class
