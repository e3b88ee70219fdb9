''' <summary>
''' A DataGridViewComboBoxColumn whose cells show the DisplayMember of the item whose ValueMember
''' holds the cell's value, as the .NET Framework does; Mono's combo-box cell shows the raw value.
''' </summary>
Friend Class LookupComboBoxColumn
    Inherits System.Windows.Forms.DataGridViewComboBoxColumn

    Public Sub New()
        MyBase.New()
        CellTemplate = New LookupComboBoxCell()
    End Sub

    Private Class LookupComboBoxCell
        Inherits System.Windows.Forms.DataGridViewComboBoxCell

        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As ComponentModel.TypeConverter, formattedValueTypeConverter As ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
            If DataSource IsNot Nothing AndAlso ValueMember <> "" AndAlso DisplayMember <> "" AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then
                For Each item As Object In ListBindingHelper.GetList(DataSource)
                    Dim properties = ComponentModel.TypeDescriptor.GetProperties(item)
                    If Object.Equals(CStr(properties(ValueMember).GetValue(item)), CStr(value)) Then Return properties(DisplayMember).GetValue(item)
                Next
            End If
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function
    End Class

End Class
