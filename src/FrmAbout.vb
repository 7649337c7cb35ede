Friend Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Name and version are read from the assembly, so the box always matches the build.
        LblName.Text = My.Application.Info.ProductName
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
