''' <summary>
''' Shows the data read from a card, as ShowCardData has put it into text.
''' </summary>
Public Class frmCardDetails
    Public Sub New(text As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.CardDetail
        btnExit.Text = My.Resources.CloseX
        txtCardData.Text = text
    End Sub
End Class
