''' <summary>
''' Shows the data read from a card, as ReadCardData has put it into text. The raw data of the
''' two lock families that ReadCardData passes along is not shown; the text holds what it decodes.
''' </summary>
Public Class frmCardDetails
    Public Sub New(text As String, xprData As Byte(), uzData As Byte())

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.CardDetail
        btnExit.Text = My.Resources.CloseX
        txtCardData.Text = text
    End Sub
End Class
