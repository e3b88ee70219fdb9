''' <summary>
''' Supplies a DataGridView column type whose cells store Date values and edit them with a date
''' picker. CalendarColumn gives the grid a CalendarCell as its template. When a cell enters edit
''' mode, the grid creates the type named by CalendarCell.EditType, a CalendarEditingControl, and
''' InitializeEditingControl loads the cell's date into it. The picker reports each change back
''' through NotifyCurrentCellDirty. The grid then reads the new value as a short-date string through
''' the IDataGridViewEditingControl members.
''' </summary>
Module modCustomControls

    ''' <summary>
    ''' A grid column whose cells hold a date and edit it with a DateTimePicker.
    ''' </summary>
    Public Class CalendarColumn
        Inherits DataGridViewColumn

        Public Sub New()
            ' The template is copied for each new cell of the column, so every cell the grid adds
            ' to this column is a CalendarCell.
            MyBase.New(New CalendarCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                ' Only calendar cells can serve this column.
                If value IsNot Nothing AndAlso Not value.GetType().IsAssignableFrom(GetType(CalendarCell)) Then
                    Throw New InvalidCastException("Must be a CalendarCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Shows its date as a short date and opens a CalendarEditingControl to change it.
    ''' </summary>
    Public Class CalendarCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            ' "d" is the current culture's short date pattern, which matches the text the editing
            ' control returns.
            Me.Style.Format = "d"
        End Sub

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            ' The grid creates its editing control from EditType, so here the control is a
            ' CalendarEditingControl and the cast holds.
            Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
            ' Mono's text box cell puts its own text box in as the grid's editing control, so there
            ' the base is left out (Mono's DataGridView has already placed the picker).
            If Type.GetType("Mono.Runtime") Is Nothing Then
                MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            End If
            ' An empty cell starts the picker on today's date.
            If IsDBNull(Me.Value) OrElse Me.Value Is Nothing Then
                ' DefaultNewRowValue is Date.Now, so the time of day is carried along with today's
                ' date.
                ctl.Value = CType(Me.DefaultNewRowValue, Date)
            Else
                ctl.Value = CType(Me.Value, Date)
            End If
        End Sub

        ''' <summary>
        ''' The grid creates or reuses a control of this type for every cell of the column that is
        ''' edited.
        ''' </summary>
        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(CalendarEditingControl)
            End Get
        End Property

        ''' <summary>
        ''' The grid converts the edited short-date text back to this type before storing it in the
        ''' cell.
        ''' </summary>
        Public Overrides ReadOnly Property ValueType() As Type
            Get
                Return GetType(Date)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                ' Also used by InitializeEditingControl when a cell holds no date.
                Return Date.Now
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The DateTimePicker that edits a CalendarCell.
    ''' </summary>
    Class CalendarEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl

        Private dataGridViewControl As DataGridView
        ''' <summary>
        ''' OnValueChanged sets this flag. The grid reads it and resets it through
        ''' EditingControlValueChanged.
        ''' </summary>
        Private valueIsChanged As Boolean = False
        Private rowIndexNum As Integer

        Public Sub New()
            Me.Format = DateTimePickerFormat.Short
        End Sub

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                ' Returns the same short-date text that the cell's "d" format shows.
                Return Me.Value.ToShortDateString()
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is String Then
                    ' Values that are not strings are ignored. Date.Parse reads the text in the
                    ' current culture and throws on text it cannot read.
                    Me.Value = Date.Parse(CStr(value))
                End If
            End Set
        End Property

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Me.Value.ToShortDateString()
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            ' The picker takes the cell's font and colours so that it matches the cell it covers.
            Me.Font = dataGridViewCellStyle.Font
            Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
            Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return rowIndexNum
            End Get
            Set(ByVal value As Integer)
                rowIndexNum = value
            End Set
        End Property

        ''' <summary>
        ''' The picker keeps the arrow and paging keys for itself; the grid gets the rest.
        ''' </summary>
        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            ' Masking with Keys.KeyCode drops the modifier bits, so Shift+Left is treated like
            ' Left and stays in the picker.
            Select Case key And Keys.KeyCode
                Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                    Return True
                Case Else
                    ' Any other key goes to the picker only when the grid itself does not want it.
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        ''' <summary>
        ''' Left empty because a date picker has no text selection to set up.
        ''' </summary>
        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                ' False because the picker's size and position do not depend on the date it shows.
                Return False
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return dataGridViewControl
            End Get
            Set(ByVal value As DataGridView)
                dataGridViewControl = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return valueIsChanged
            End Get
            Set(ByVal value As Boolean)
                valueIsChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return MyBase.Cursor
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' Tells the grid the cell changed, so the new date is committed.
            valueIsChanged = True
            ' dataGridViewControl stays Nothing until the grid assigns EditingControlDataGridView,
            ' so the check covers value changes made before then.
            If dataGridViewControl IsNot Nothing Then dataGridViewControl.NotifyCurrentCellDirty(True)
            MyBase.OnValueChanged(eventargs)
        End Sub

    End Class

End Module
