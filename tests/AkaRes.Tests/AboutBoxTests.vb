''' <summary>
''' Sets the three ModuleMain strings the about box reads when it loads, shows it, compares its four
''' labels with them and the assembly version, then checks that OK hides the form.
''' </summary>
Public Class AboutBoxTests

    <Fact>
    Public Sub AboutBox_ShowsNameVersionDescriptionAndMail()
        ModuleMain.strAppName = "名前"
        ModuleMain.strAppDesc = "説明"
        ModuleMain.strEmail = "mail@example.com"
        Using frm As New FormAboutBox
            frm.Show()
            Assert.Equal({"名前", "Version " & GetType(FormAboutBox).Assembly.GetName().Version.ToString, "説明", "mail@example.com"},
                         {frm.lblAppName.Text, frm.lblVersion.Text, frm.lblDesc.Text, frm.lblEmail.Text})
            frm.btnOk.PerformClick()
            Assert.False(frm.Visible)
        End Using
    End Sub

End Class
