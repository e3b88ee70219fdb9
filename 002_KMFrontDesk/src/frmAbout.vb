''' <summary>
''' About dialog whose constructor fills the captions after InitializeComponent, using localized
''' resources, the product and company from modOEM.OEM, and the assembly version.
''' </summary>
Public Class frmAbout

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Text = My.Resources.About
        PictureLogo.Image = My.Resources.imgAbout
        lblSoftware.Text = modOEM.OEM.SoftwareName
        lblVersion.Text = $"{My.Resources.Version} {My.Application.Info.Version}"
        lblCompany.Text = $"{My.Resources.Company}: {modOEM.OEM.Company}"
        lblWeb.Text = $"{My.Resources.CompanyWeb}: {modOEM.OEM.CompanyWeb}"
        btnClose.Text = My.Resources.CloseX
    End Sub

End Class
