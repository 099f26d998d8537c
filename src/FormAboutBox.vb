''' <summary>
''' Version dialog that shows the application name, version, description and mail address.
''' </summary>
Public Class FormAboutBox

	Private Sub FormAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblAppName.Text = ModuleMain.strAppName
		lblVersion.Text = "Version " & My.Application.Info.Version.ToString
		lblDesc.Text = ModuleMain.strAppDesc
		lblEmail.Text = ModuleMain.strEmail
	End Sub

	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		Me.Close()
	End Sub

End Class
