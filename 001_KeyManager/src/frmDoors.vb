' Designer-generated part of the door form, which releases its component container on disposal and
' declares the data tables, action controls and flags the rest of the form uses.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDoors
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call (disposing True) releases the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal runs even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim dtBuildings, dtFloors, dtDoors, dtDoorGroups As DataTable
    Friend listActionCombo() As ComboBox
    Friend listActionTime() As DateTimePicker
    Friend listActionDays() As List(Of CheckBox)
    Dim IsUZReader As Boolean
    Dim rowDoor As DataRow
    Dim UZDoorIsAdded, formloaded As Boolean
    Dim XPRSector As Byte
    ''' <summary>
    ''' Read-only, so it can be set only here or in a constructor.
    ''' </summary>
    Private ReadOnly DoorType As Byte
    Dim dvDeviceModels As DataView

End Class
