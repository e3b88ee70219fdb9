Public Class frmTemplatesList

    ''' <summary>
    ''' Lists the card templates by name. Each item of comboTemplates is a DataRowView of
    ''' dtCardTemplates, which the caller reads after OK.
    ''' </summary>
    Public Sub New(ByVal dtCardTemplates As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = My.Resources.FillWithCardTemplate
        comboTemplates.DataSource = New BindingSource(dtCardTemplates, Nothing)
    End Sub

End Class
