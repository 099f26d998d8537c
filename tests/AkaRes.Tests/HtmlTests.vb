''' <summary>
''' Unit tests for ModuleMain's HTML builders: link conversion, per-tab image and movie thumbnails,
''' the stylesheet and the popup script. Each test starts from default settings with strDirBase at
''' the test output folder, which holds popup.js. Some tests then change strDirBase, the settings or
''' the image counters themselves.
''' </summary>
Public Class HtmlTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this reset runs before each one.
    ''' </summary>
    Public Sub New()
        ModuleMain.subVarDefault()
        ModuleMain.strDirBase = AppDomain.CurrentDomain.BaseDirectory
    End Sub

    <Fact>
    Public Sub Cv1_LinksBothUrlForms()
        Assert.Equal("a <a href=""http://a.example/x"">ttp://a.example/x</a> b <a href=""http://b.example/y"">http://b.example/y</a>",
                     ModuleMain.fncCv1("a ttp://a.example/x b http://b.example/y"))
    End Sub

    <Fact>
    Public Sub Cv2_FollowsEachTabsImageAndMovieSettings()
        ' With both flags off, tab 1 must show the image only as a link yet still embed the movie,
        ' and tab 2 must show the image thumbnail but no movie. So each flag governs only its own
        ' tab and kind.
        ModuleMain.htConfig("Tab1Image") = 0
        ModuleMain.htConfig("Tab2Movie") = 0
        Dim strText As String = "ttp://img.example/a.jpg http://www.youtube.com/watch?v=abc"

        Dim strTab1 As String = ModuleMain.fncCv2(1, strText)
        Dim strTab2 As String = ModuleMain.fncCv2(2, strText)

        Assert.StartsWith("<a href=""http://img.example/a.jpg"">ttp://img.example/a.jpg</a>", strTab1)
        Assert.DoesNotContain("<img", strTab1)
        Assert.Contains("<br><object", strTab1)
        Assert.Contains("<br><a href=""http://img.example/a.jpg""><img", strTab2)
        Assert.DoesNotContain("<object", strTab2)
    End Sub

    <Fact>
    Public Sub ImageThumb_PastTheTenthShowsTheBlankPlaceholderPerTab()
        ' Image names are numbered per tab from intImageCount; zeroing both makes this call start
        ' at im1.
        ModuleMain.intImageCount(1) = 0
        ModuleMain.intImageCount(2) = 0
        ModuleMain.strDirBase = "C:\AkaRes"
        ' Twelve URLs: the first ten get their real thumbnail. The eleventh and twelfth start on
        ' the blank placeholder, with script that assigns the getting-file image and the real URL.
        ' The twelfth carries an apostrophe and an ampersand to test the escaping.
        Dim strText As String = String.Concat(Enumerable.Range(1, 11).Select(Function(i) " ttp://img.example/" & i & ".png")) & " ttp://img.example/tom's&jerry.png"

        Dim strHtml As String = ModuleMain.fncImageThumb(1, strText)

        Assert.Contains("<img name=""im10"" src=""http://img.example/10.png"" height=""100""", strHtml)
        Assert.Contains("<img name=""im11"" src=""file:///C:/AkaRes/blank_image.png""", strHtml)
        Assert.Contains("document.im11.src='file:///C:/AkaRes/getting_file.png'};document.im11.src='http://img.example/11.png'", strHtml)
        'the script keeps an apostrophe and an ampersand of the URL inside its string
        Assert.Contains("document.im12.src='http://img.example/tom\'s&amp;jerry.png';", strHtml)
        ' Tab 2 keeps its own counter at zero, so its first image is im1 even after tab 1 reached
        ' im12.
        Assert.StartsWith("<a href=""http://img.example/a.gif""><img name=""im1"" src=""http://img.example/a.gif""",
                          ModuleMain.fncImageThumb(2, "ttp://img.example/a.gif"))
    End Sub

    <Fact>
    Public Sub MovieThumbs_EmbedTheVideoId()
        ' The first URL lacks the leading h and has an underscore in its id; both must embed their
        ' ids.
        Dim strYou As String = ModuleMain.fncYouTube("ttp://www.youtube.com/watch?v=abc_12 http://www.youtube.com/watch?v=def")
        Dim strNico As String = ModuleMain.fncNicoVideo("http://www.nicovideo.jp/watch/sm123")

        Assert.Contains("<param name=""movie"" value=""http://www.youtube.com/v/abc_12&hl=ja_JP&fs=1&"">", strYou)
        Assert.Contains("<embed src=""http://www.youtube.com/v/def&hl=ja_JP&fs=1&""", strYou)
        Assert.Equal("<script type=""text/javascript"" src=""http://ext.nicovideo.jp/thumb_watch/sm123?w=266&h=200""></script>&nbsp;", strNico)
        ' A URL with no video id gives an empty string.
        Assert.Equal("", ModuleMain.fncYouTube("http://www.youtube.com/"))
    End Sub

    <Fact>
    Public Sub Css_UsesTheSettingsAndTheBackgroundImageFlag()
        ModuleMain.htConfig("FontSize") = 30
        ModuleMain.htConfig("BgImagePath") = "C:\img\bg.png"
        ' With BgImageFlag at its default, a set path alone is not used.
        Assert.Contains("background-image:none;", ModuleMain.fncCss())

        ModuleMain.htConfig("BgImageFlag") = 1
        Dim strCss As String = ModuleMain.fncCss()

        Assert.Contains("background-image:url('file:///C:/img/bg.png');", strCss)
        Assert.Contains("font-size:30px;", strCss)
        Assert.Contains("#namae {color:#008000;}", strCss)
    End Sub

    <Fact>
    Public Sub LoadJs_GivesThePopupScriptInTheSetColours()
        ModuleMain.htConfig("LetterColor") = "#111111"
        ModuleMain.htConfig("PopupColor") = "#222222"
        ' The script file is read as Shift_JIS. The test checks that both default colours occur,
        ' so the replacements below really change the text.
        Dim strScript As String = File.ReadAllText(Path.Combine(ModuleMain.strDirBase, "popup.js"), Encoding.GetEncoding("shift_jis"))
        Assert.Contains("""#000000""", strScript)
        Assert.Contains("""#ffffff""", strScript)

        Assert.Equal("<script type=""text/javascript"">" & vbNewLine & "<!--" & vbNewLine &
                     strScript.Replace("#000000", "#111111").Replace("#ffffff", "#222222") &
                     "// -->" & vbNewLine & "</script>" & vbNewLine, ModuleMain.fncLoadJs())
        ' A folder with no popup.js in it makes fncLoadJs return an empty string.
        ModuleMain.strDirBase = Path.GetTempPath()
        Assert.Equal("", ModuleMain.fncLoadJs())
    End Sub

End Class
