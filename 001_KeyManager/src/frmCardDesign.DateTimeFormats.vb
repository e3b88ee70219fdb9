' Declares a private enum, nested in the partial frmCardDesign class, with three date and time
' format orderings.
Imports Key_Manager.CardTemplate
Imports Key_Manager.frmCardDesign.LayerType
Imports Key_Manager.Layer

Partial Public Class frmCardDesign
    Inherits Form

#Region "Custom Methods"

    Private Enum DateTimeFormats
        DateOnly
        DateAndTime
        TimeAndDate
    End Enum

#End Region

End Class
