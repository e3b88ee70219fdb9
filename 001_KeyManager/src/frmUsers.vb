' Declares part of a designer-generated form class: three event-bound buttons, plus private
' DataTable, DataRow, DataView and Boolean fields that the class's other parts share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmUsers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class handle these buttons' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnDetail2 As Button
    Friend WithEvents btnDetail1 As Button
    Friend WithEvents btnDetail6 As Button

    Dim dtUsers As DataTable
    Dim dtDepartments As DataTable
    Dim rowCard As DataRow
    Dim dtTimeZones As DataTable
    ''' <summary>
    ''' Both flags start False until other code sets them.
    ''' </summary>
    Dim haveUZDoors, haveXPRDoors As Boolean
    Dim dtDoors As DataTable
    Dim dtDoorGroups As DataTable
    Dim dtFloors As DataTable
    Dim dtBuildings As DataTable

    Dim dtCards As DataTable


    Dim RowUser As DataRow
    Dim dtCardTemplates As DataTable
    Dim dvUserCards As DataView
End Class
