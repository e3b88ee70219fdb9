Public Class frmNewCardTemplateName

    ''' <summary>
    ''' Asks for the name and description of a new card template. The caller reads txtName and
    ''' txtDetail after OK.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = My.Resources.SaveAsNewTemplate
        lblName.Text = My.Resources.repName
        lblDetail.Text = My.Resources.Description
    End Sub

End Class
