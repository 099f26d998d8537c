''' <summary>
''' Round-trips settings through the ini file, which IniTestBase deletes before and after each test.
''' One test saves, resets to defaults and reads the file back. The other feeds a handwritten ini
''' and checks which lines subVarIniFile skips and which values it replaces.
''' </summary>
Public Class ConfigTests
    Inherits IniTestBase

    <Fact>
    Public Sub SaveConfig_IsReadBackOnNextStart()
        Dim frmMain As FormMain = Global.AkaRes.My.MyProject.Forms.FormMain
        ' Expected back as LocationX 0 and, from the zero-based index 1, LastTab 2.
        frmMain.Location = New Point(-20, 30)
        frmMain.TabControl1.SelectedIndex = 1
        ModuleMain.htConfig("ResLinks") = 7
        ModuleMain.htConfig("PopupColor") = "#123456"

        ModuleMain.subSaveConfig()
        ' Resetting first proves that the asserted values come from the file and not from the
        ' table the save left.
        ModuleMain.subVarDefault()
        ModuleMain.subVarIniFile()

        Assert.Equal("7", Config("ResLinks"))
        Assert.Equal("#123456", Config("PopupColor"))
        Assert.Equal("2", Config("LastTab"))
        Assert.Equal("0", Config("LocationX"))
        Assert.Equal("30", Config("LocationY"))
    End Sub

    <Fact>
    Public Sub VarIniFile_SkipsCommentsAndUnknownKeysAndClampsValues()
        ' The commented and unknown lines are ignored, an empty value is kept, and only the first
        ' equals sign splits a line. Out-of-range values are replaced: for example, Width 600
        ' becomes 800 and LastTab 3 becomes 1, while Height 700 stays.
        File.WriteAllText(IniPath, String.Join(vbNewLine,
            "#ResLinks=9", "Unknown=1", "BrowserArg=", "BrowserPath=C:\a=b.exe", "LocationX=-5", "Width=600", "Height=700",
            "FontSize=7", "FilterLinks=-1", "LastTab=3", "Tab1Image=2", "Tab2Movie=0", "TaskTray=1x") & vbNewLine)

        ModuleMain.subVarIniFile()

        Assert.False(ModuleMain.htConfig.ContainsKey("Unknown"))
        Assert.Equal("2", Config("ResLinks"))
        Assert.Equal("", Config("BrowserArg"))
        Assert.Equal("C:\a=b.exe", Config("BrowserPath"))
        Assert.Equal("0", Config("LocationX"))
        Assert.Equal("800", Config("Width"))
        Assert.Equal("700", Config("Height"))
        Assert.Equal("24", Config("FontSize"))
        Assert.Equal("2", Config("FilterLinks"))
        Assert.Equal("1", Config("LastTab"))
        Assert.Equal("1", Config("Tab1Image"))
        Assert.Equal("0", Config("Tab2Movie"))
        Assert.Equal("1", Config("TaskTray"))
    End Sub

End Class
