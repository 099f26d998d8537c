''' <summary>
''' Tests loading a thread in three ways: in-process through FormMain.subPageUpdate, and twice by
''' starting AkaRes.exe under Mono and reading the HTML it gives its web browsers. Posts 2 and 3
''' quote post 1, post 3 also quotes post 2, and nobody quotes post 4.
''' </summary>
Public Class StartTests

    Private ReadOnly strPosts() As String = {
        "名無し<>sage<>2026/12/01 ID:a<>本文1<>テストスレ",
        "名無し<><>2026/12/01 ID:b<>" & Ref(1) & " 乙<>",
        "名無し<><>2026/12/01 ID:c<>" & Ref(1) & " " & Ref(2) & " 画像 ttp://img.example/a.jpg<>",
        "名無し<><>2026/12/01 ID:d<>誰も参照しない<>"}

    <Fact>
    Public Sub LoadThread_SetsTitleAndCountsEveryReference()
        ModuleMain.subVarDefault()
        Dim frmMain As FormMain = Global.AkaRes.My.MyProject.Forms.FormMain
        ModuleMain.strPathDat = WriteThread(strPosts)
        ModuleMain.strPathIdx = Path.ChangeExtension(ModuleMain.strPathDat, ".idx")
        ModuleMain.strDatID = Path.GetFileNameWithoutExtension(ModuleMain.strPathDat)
        ModuleMain.strUrlThread = "http://news.example/test/read.cgi/news/1234567890/"

        frmMain.subPageUpdate()

        Assert.Equal("テストスレ - " & ModuleMain.strAppName, frmMain.Text)
        ' strArrRes holds, for each post, the comma-separated numbers of the posts that quote it.
        Assert.Equal({"2,3", "3", "", ""}, ModuleMain.strArrRes.Take(4))
    End Sub

    <Fact>
    Public Sub Start_WithThread_GivesEachTabItsPage()
        ' Waits for two DocumentText sets, one per tab.
        Dim strOut As String = RunTraced(2, "http://news.example/test/read.cgi/news/1234567890/", WriteThread(strPosts))

        ' The first Shift_JIS charset in the trace is taken as the start of the tab 2 page;
        ' everything before it is tab 1.
        Dim intTab2 As Integer = strOut.IndexOf("charset=Shift_JIS")
        Assert.True(intTab2 > 0)
        Dim strTab1 As String = strOut.Substring(0, intTab2)
        Assert.Contains("<title>テストスレ</title>", strTab1)
        'post 1 is referenced twice: ResColor3; post 3 keeps both references and its text
        Assert.Contains("<a name=""1"" style=""color:#FF0000"">", strTab1)
        ' The stored read.cgi anchors become in-page links that do nothing when clicked.
        Assert.Contains("<a href=""#1"" onclick=""return false;"">&gt;&gt;1</a> <a href=""#2"" onclick=""return false;"">&gt;&gt;2</a> 画像", strTab1)
        'tab 2 shows post 3 with its image, and hides post 4
        Assert.Contains("<dt><a name=""3""", strOut.Substring(intTab2))
        Assert.Contains("<dt style=""display: none;""><a name=""4""", strOut.Substring(intTab2))
    End Sub

    <Fact>
    Public Sub Start_WithoutThread_GivesTab1TheUsage()
        ' With no arguments only tab 1 gets a page, and it holds the usage text.
        Dim strOut As String = RunTraced(1)

        Assert.Contains("アプリケーション起動時にコマンドラインオプションを指定してください。", strOut)
        Assert.Contains("AkaRes.exe [スレのURL] [DATファイルのパス]", strOut)
    End Sub

End Class
