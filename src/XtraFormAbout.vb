''' <summary>
''' Fills the About window's labels with the application's product name and its version when the
''' window loads.
''' </summary>
Public Class XtraFormAbout

    Private Sub XtraFormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelControlProduct.Text = My.Application.Info.ProductName
        LabelControlVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
