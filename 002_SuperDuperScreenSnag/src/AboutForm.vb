Public Class AboutForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
        Try
            ' The link text is the recipient, so editing the label changes the address. Fails when
            ' no mail handler is registered.
            System.Diagnostics.Process.Start(String.Format("mailto:{0}?subject=i love SDSS, it changed my life!", lnkEmail.Text))
        Catch ex As Exception
            ErrorHandling.ShowError(ex)
        End Try
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer text holds a {0} placeholder that receives the version.
        lblVersion.Text = String.Format(lblVersion.Text, Application.ProductVersion.ToString)
    End Sub
End Class
