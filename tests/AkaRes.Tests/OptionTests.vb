''' <summary>
''' Drives FormOption through its controls. OK should replace bad input, clear a flag whose file
''' does not exist, store colours as hex and write the ini. Each Default button should reset only
''' the controls of its own tab and leave the stored settings untouched.
''' </summary>
Public Class OptionTests
    Inherits IniTestBase

    <Fact>
    Public Sub Ok_StoresClampedSettingsAndClearsFlagsWithoutAFile()
        ' The test assembly is a file that exists, so the background flag stays set; the browser
        ' path names no file, so that flag and its path are cleared.
        Dim strImage As String = GetType(OptionTests).Assembly.Location
        Using frm As New FormOption
            frm.Show()
            frm.txtResLinks.Text = "250"
            frm.txtFilterLinks.Text = "abc"
            frm.txtFontSize.Text = "4"
            frm.chkBrowserFlag.Checked = True
            frm.txtBrowserPath.Text = "/no/such/browser"
            frm.chkBgImageFlag.Checked = True
            frm.txtBgImagePath.Text = strImage
            frm.lblPopupColor.BackColor = Color.FromArgb(1, 2, 3)
            frm.chkTab2Movie.Checked = False
            ' OK opens a modal message box that would block the test; the helper closes it from a
            ' timer.
            ClickPastMessageBox(frm.btnOk)
        End Using

        ' 250 is cut to 100, "abc" becomes 1 and font size 4 rises to 8.
        Assert.Equal("100", Config("ResLinks"))
        Assert.Equal("1", Config("FilterLinks"))
        Assert.Equal("8", Config("FontSize"))
        Assert.Equal("0", Config("BrowserFlag"))
        Assert.Equal("", Config("BrowserPath"))
        Assert.Equal("1", Config("BgImageFlag"))
        Assert.Equal(strImage, Config("BgImagePath"))
        Assert.Equal("#010203", Config("PopupColor"))
        Assert.Equal("0", Config("Tab2Movie"))
        Assert.Contains("PopupColor=#010203", File.ReadAllText(IniPath))
    End Sub

    <Fact>
    Public Sub DefaultButtons_ResetOnlyTheirOwnTab()
        ModuleMain.htConfig("ResLinks") = 9
        ModuleMain.htConfig("LetterColor") = "#123456"
        ModuleMain.htConfig("Tab1Image") = 0
        Using frm As New FormOption
            frm.Show()
            frm.btnDefault1.PerformClick()
            Assert.Equal("2", frm.txtResLinks.Text)
            ' The first tab's Default must leave the letter colour alone; the mask drops the alpha
            ' byte that ToArgb includes.
            Assert.Equal(&H123456, frm.lblLetterColor.BackColor.ToArgb And &HFFFFFF)

            frm.TabControl.SelectedTab = frm.tabAppearance
            frm.btnDefault2.PerformClick()
            ' The second tab's Default sets the letter colour to black but leaves the thumbnail
            ' checkbox off.
            Assert.Equal(0, frm.lblLetterColor.BackColor.ToArgb And &HFFFFFF)
            Assert.False(frm.chkTab1Image.Checked)

            frm.TabControl.SelectedTab = frm.tabThumbnail
            frm.btnDefault3.PerformClick()
            Assert.True(frm.chkTab1Image.Checked)
        End Using
        ' OK was never pressed, so the stored ResLinks keeps 9 despite the reset text box.
        Assert.Equal("9", Config("ResLinks"))
    End Sub

End Class
