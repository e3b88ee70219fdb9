Partial Class frmCardDesign
    Inherits System.Windows.Forms.Form

    'Creates ToolStripContainer
End Class
