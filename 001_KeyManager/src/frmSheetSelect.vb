Public Class frmSheetSelect

    ''' <summary>
    ''' Lists the sheets of a workbook (the TABLE_NAME column of the schema table) to pick one.
    ''' </summary>
    Public Sub New(ByVal dtSheets As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.Sheet
        lblSheet.Text = My.Resources.Sheet
        btnSave.Text = My.Resources.Open
        btnExit.Text = My.Resources.CancelX

        For Each dr As DataRow In dtSheets.Rows
            ComboSheets.Items.Add(dr("TABLE_NAME").ToString)
        Next
        btnSave.Enabled = (ComboSheets.Items.Count > 0)
        If ComboSheets.Items.Count > 0 Then ComboSheets.SelectedIndex = 0

    End Sub

End Class
