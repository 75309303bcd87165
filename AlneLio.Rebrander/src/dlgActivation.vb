Public Class dlgActivation

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The brand's sign-up HTML fills the browser panel, and the brand's icon replaces the
        ' designer icon.
        WebBrowser1.DocumentText = Brand.GetCurrentBranding.OptinHTML
        Me.Icon = Brand.GetCurrentBranding.SoftwareIcon
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub dlgActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
