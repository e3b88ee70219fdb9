' Card design: a design with each kind of item is saved through the form's own code and opened again.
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

End Class
