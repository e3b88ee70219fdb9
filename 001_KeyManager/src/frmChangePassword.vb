Public Class frmChangePassword

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = My.Resources.ChangePassword
        lblPasswordMismatch.Text = My.Resources.NewPasswordNoMatch
        lblNewPassword.Text = My.Resources.NewPassword
        lblConfirmPassword.Text = My.Resources.ConfirmPassword
        btnSave.Text = My.Resources.ChangePassword
        btnClose.Text = My.Resources.CancelX

    End Sub

    ''' <summary>
    ''' Typing in either box hides the mismatch warning.
    ''' </summary>
    Private Sub txtPasswordNew_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPasswordNew.KeyPress, txtPasswordConfirm.KeyPress
        lblPasswordMismatch.Visible = False
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Two empty entries count as a match.
        If txtPasswordNew.Text = txtPasswordConfirm.Text Then
            DialogResult = DialogResult.OK
        Else
            ' The button has no DialogResult of its own (Mono closes the dialog on it before this
            ' handler runs), so a mismatch keeps the dialog open.
            DialogResult = DialogResult.None
            lblPasswordMismatch.Visible = True
        End If
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        modFunkcii.ShowHelp(Me, "changeoperatorpassword")
    End Sub

End Class
