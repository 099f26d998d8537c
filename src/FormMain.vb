Option Explicit On

Imports System.IO
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports AkaRes.ModuleMain
Imports System.Reflection

Public Class FormMain

    'メイン
#Region "メイン"

    ''' <summary>
    ''' Closing the window runs the same handler as the menu, button and tray quit items, so config
    ''' is saved through subSaveConfig on this path too.
    ''' </summary>
    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'フォーム終了
        tsmenuQuit_Click(Nothing, Nothing)
    End Sub

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '非表示
        Me.Text = " "

        '乱数ジェネレータの初期化
        Randomize()

        ' strCLargs has two slots (indexes 0 and 1), and the loop below stops after two arguments:
        ' extra arguments are ignored, and a missing one leaves its slot as Nothing.
        Dim strCLargs(1) As String, n As Integer, argv As String
        'アプリケーション名など
        ModuleMain.strDirBase = Application.StartupPath
        ModuleMain.strAppName = "赤レス抽出君"
        ModuleMain.strEmail = "author@mail.example"
        ModuleMain.strAppDesc = "Jane系２ちゃんねるブラウザから利用できる赤レス抽出・画像抽出・動画抽出ツール"
        ModuleMain.strCountry = "jp"
        ModuleMain.strLanguage = "ja"
        ' strAdsDomain is matched as a substring of navigation URLs by both Navigating handlers,
        ' which let such pages load inside the control instead of cancelling them.
        ModuleMain.strAdsDomain = "ads.example"
        ModuleMain.strAdsUrl = "http://www.ads.example/ads.html"

        ' An empty strPrevWinState means no window state has been recorded; subShowWindow treats
        ' it like any unknown value and maximizes.
        ModuleMain.strPrevWinState = ""

        'タイトル
        Me.Text = ModuleMain.strAppName
        '通知領域
        NotifyIcon1.Text = ModuleMain.strAppName

        'WebBrowserコントロール設定
        WebBrowser1.IsWebBrowserContextMenuEnabled = False
        WebBrowser1.WebBrowserShortcutsEnabled = True
        ' Script errors are suppressed so that errors in the generated pages or in ad content do
        ' not raise dialogs.
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.ScrollBarsEnabled = True
        ' WebBrowser2 gets the same settings, so both tabs behave alike.
        WebBrowser2.IsWebBrowserContextMenuEnabled = False
        WebBrowser2.WebBrowserShortcutsEnabled = True
        WebBrowser2.ScriptErrorsSuppressed = True
        WebBrowser2.ScrollBarsEnabled = True

        'コマンドオプション
        n = 0
        ' Example: "prog.exe URL C:\logs\123.dat" fills strCLargs(0) with the URL and strCLargs(1)
        ' with the dat path.
        For Each argv In My.Application.CommandLineArgs
            strCLargs(n) = argv
            n += 1
            If n >= 2 Then Exit For
        Next
        ' With no arguments strUrlThread is Nothing, which VB's "=" treats as equal to "", so the
        ' usage-message branch below is taken.
        ModuleMain.strUrlThread = strCLargs(0)
        ModuleMain.strPathDat = strCLargs(1)
        ' The idx file must sit beside the dat file with the same base name; for example,
        ' C:\logs\123.dat gives C:\logs\123.idx and strDatID "123". strDatID is later used to turn
        ' this thread's own links into in-page anchors.
        ModuleMain.strPathIdx = Path.ChangeExtension(ModuleMain.strPathDat, ".idx")
        ModuleMain.strDatID = Path.GetFileNameWithoutExtension(ModuleMain.strPathDat)

        'ローカル config
        ModuleMain.subVarDefault()
        ModuleMain.subVarIniFile()
        ModuleMain.subReflectIni()

        Dim imgBlank As Bitmap, imgDL As Bitmap
        ' Only blank_image.png is checked, but both images (ImageList1 slots 0 and 1) are written
        ' together into the startup folder, so when the first file already exists the second is
        ' not written either.
        If File.Exists(ModuleMain.strDirBase & "\blank_image.png") = False Then
            imgBlank = CType(ImageList1.Images(0), Bitmap)
            imgBlank.Save(Path.Combine(ModuleMain.strDirBase, "blank_image.png"), System.Drawing.Imaging.ImageFormat.Png)
            imgBlank.Dispose()
            imgDL = CType(ImageList1.Images(1), Bitmap)
            imgDL.Save(Path.Combine(ModuleMain.strDirBase, "getting_file.png"), System.Drawing.Imaging.ImageFormat.Png)
            imgDL.Dispose()
        End If

        ' The executable's own file name goes into the usage message, so the example command line
        ' matches the file actually run.
        Dim strExeName As String = System.IO.Path.GetFileName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Dim strSource As String = ""
        'メイン描画(UI)
        If strUrlThread = "" Or IsDBNull(strUrlThread) Or Not File.Exists(strPathDat) Then
            '(1)スレURLがnull・DBNullかDATがない場合
            TabControl1.SelectedIndex = 0
            ' Reached when the URL argument is empty or Nothing, or the dat file does not exist. A
            ' red usage message is shown, and Exit Sub skips subPageUpdate. The idx file's
            ' existence is not checked here, so a missing idx file makes the StreamReader in
            ' subPageUpdate throw.
            strSource = "<div align=""center"" style=""color:red;""><br>アプリケーション起動時にコマンドラインオプションを指定してください。<br><br>" & strExeName & " [スレのURL] [DATファイルのパス]</div>"
            WebBrowser1.DocumentText = strSource
            Exit Sub
        Else
            ' LastTab 1 selects the first tab and 2 the second; any other value leaves the
            ' designer's default selection.
            Select Case ModuleMain.htConfig("LastTab")
                Case 1 : TabControl1.SelectedIndex = 0
                Case 2 : TabControl1.SelectedIndex = 1
            End Select
            ' Both tabs are built once here; subPageUpdate is Public, so other code can call it to
            ' rebuild them.
            subPageUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Reads the idx and dat files, rewrites the dat HTML, fills strArrRes through subExtRes and
    ''' then renders both tabs. That order is required, because subViewTab1 and subViewTab2 read
    ''' strArrRes.
    ''' </summary>
    Public Sub subPageUpdate()

        ' The counters at indexes 1 and 2 are zeroed before rebuilding; these are the same numbers
        ' the tab builders pass as fncCv2's first argument.
        ModuleMain.intImageCount(1) = 0
        ModuleMain.intImageCount(2) = 0

        Dim objSR As StreamReader

        'idxファイル読み込み
        objSR = New StreamReader(ModuleMain.strPathIdx, GetEncoding("shift_jis"))
        ' The idx file is read as Shift_JIS and split on LF only, so a CR can remain at line ends;
        ' the Trim on the title removes it.
        Dim strTempIDX As String = objSR.ReadToEnd
        objSR.Close()
        Dim strArrIDX() As String = Split(strTempIDX, vbLf)

        'idxの1行目をタイトルに使う
        Dim strTitle As String = strArrIDX(0).Trim
        ' Example: an idx first line "Thread title" gives the window caption "Thread title - "
        ' followed by strAppName.
        Me.Text = strTitle & " - " & ModuleMain.strAppName

        'datファイル読み込み
        objSR = New StreamReader(ModuleMain.strPathDat, GetEncoding("shift_jis"))
        Dim strTempDAT As String = objSR.ReadToEnd
        objSR.Close()
        ' Links of the form ../test/read.cgi/<board>/<strDatID>/ are reduced to "#". With strDatID
        ' 123456, "../test/read.cgi/news/123456/5" becomes "#5", pointing at the <a name="5">
        ' anchor the tab builders write for post 5. Links to other threads keep their form.
        strTempDAT = Regex.Replace(strTempDAT, "\.\.\/test\/read\.cgi\/.*?\/" & ModuleMain.strDatID & "\/", "#")
        ' Links that opened a new window get onclick="return false;" instead, so clicking them
        ' does nothing inside the page.
        strTempDAT = strTempDAT.Replace(" target=""_blank"">", " onclick=""return false;"">")
        ' Every closing anchor tag is removed; the next line restores one only after reply
        ' references, so other anchors are left unclosed.
        strTempDAT = strTempDAT.Replace("</a>", "")
        ' "$&" reinserts the whole match followed by </a>. For example, ">&gt;&gt;5",
        ' ">&gt;&gt;3-7" and ">&gt;&gt;1,2" each become closed links. The leading ">" ties the
        ' match to text that directly follows a tag.
        strTempDAT = Regex.Replace(strTempDAT, ">&gt;&gt;[0-9,\-]+", "$&</a>")
        strTempDAT = strTempDAT.Replace("<b>", "").Replace("</b>", "")
        ' Splitting on LF leaves an empty element after the final newline, which is why every post
        ' loop stops at Length - 2.
        Dim strArrDAT() As String = Split(strTempDAT, vbLf)

        'レス配列に格納
        ReDim strArrRes(1002)
        For i As Integer = 0 To strArrDAT.Length - 2
            ' Appending "" turns Nothing into "", so the later Trim and Split calls on this slot
            ' work even if subExtRes adds nothing to it.
            strArrRes(i) &= ""
            ' subExtRes gets the 1-based post number and the raw line. The tab builders later read
            ' strArrRes(i) as a comma-separated list and use its element count as the post's link
            ' count.
            subExtRes(i + 1, strArrDAT(i))
        Next

        '広告取得
        subAds(strTitle)

        'WebBrowser1
        subViewTab1(strTitle, strArrDAT)

        'WebBrowser2
        subViewTab2(strTitle, strArrDAT)

    End Sub

#End Region

    'メニューアイテムから呼ばれるサブルーチン
#Region "メニューアイテムから呼ばれるサブルーチン"

    '操作メニュー「ページ読み込み中止」
    Private Sub tsmenuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuStop.Click
        'タブによるWebBrowser分岐・ページ読み込み中止
        Select Case TabControl1.SelectedTab.Name
            ' Tabs are matched by the names "tab1" and "tab2". Renaming the tab pages would make
            ' this handler, the DocumentCompleted and StatusTextChanged handlers, and
            ' TabControl1_SelectedIndexChanged silently do nothing.
            Case "tab1"
                WebBrowser1.Stop()
                tslblStatus.Text = "ページの読み込みを中止しました"
            Case "tab2"
                WebBrowser2.Stop()
                tslblStatus.Text = "ページの読み込みを中止しました"
        End Select
    End Sub

    '操作メニュー「タブの切り替え」
    Private Sub tsmenuTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuTab.Click
        'タブ切り換え
        Select Case TabControl1.SelectedIndex
            ' Only indexes 0 and 1 are handled, so this toggles between the two tabs and then
            ' moves focus into the newly shown browser.
            Case 0
                TabControl1.SelectedIndex = 1
                subWebBrowserFocus()
            Case 1
                TabControl1.SelectedIndex = 0
                subWebBrowserFocus()
        End Select
    End Sub

    '操作メニュー「最小化」
    Private Sub tsmenuMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuMinimize.Click
        'ウィンドウを最小化
        ModuleMain.strPrevWinState = WindowState.ToString
        ' The current state is recorded before minimizing, so subShowWindow can later restore
        ' Normal or Maximized.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    '操作メニュー「終了」
    Private Sub tsmenuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuQuit.Click
        'フォーム終了
        ModuleMain.subSaveConfig()
        ' Config is saved before Application.Exit. The menu, button, tray and window-close paths
        ' all end in this handler.
        Application.Exit()
    End Sub

    '操作メニュー「オプションウィンドウ」
    Private Sub tsmenuOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuOption.Click
        ' A new dialog instance is created each time and shown modally, so this handler waits
        ' until it closes.
        Dim objFormOption As New FormOption
        objFormOption.ShowDialog()
    End Sub

    '操作メニュー「ヘルプ」
    Private Sub tsmenuVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuVersion.Click
        Dim objFormAboutBox As New FormAboutBox
        objFormAboutBox.ShowDialog()
    End Sub

    'ボタン終了
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        'フォーム終了
        tsmenuQuit_Click(Nothing, Nothing)
    End Sub
#End Region

    '本体
#Region "本体"

    'TAB 1
    '旧 OrgRes
    Public Sub subViewTab1(ByVal strTitle As String, ByVal strArrDat() As String)

        ' Builds the first tab. Every post is emitted, but only post 1 and posts whose link list
        ' has at least FilterLinks entries are visible. The rest get display:none, so their
        ' anchors still exist as targets for "#n" links.
        Dim strSource As String
        Dim strArrDat1() As String
        Dim strBodyPart As String = ""

        'レスのループ
        For i As Integer = 0 To strArrDat.Length - 2
            ' Fields in a dat line are separated by "<>". Fields 0 to 2 go through fncCv1 into the
            ' header, and field 3 goes through fncCv2 with mode 1. A line with fewer than four
            ' fields throws IndexOutOfRangeException.
            strArrDat1 = Split(strArrDat(i), "<>")
            ' Leading and trailing commas are trimmed and written back to the shared array, so
            ' ",4,7," counts as two links. subViewTab2 repeats this trim on the same data.
            ModuleMain.strArrRes(i) = ModuleMain.strArrRes(i).Trim(","c)

            ' Example with FilterLinks = 2: "4,7" is shown, "4" is hidden, and i = 0 is always
            ' shown. And does not short-circuit, so Split runs even on "" (giving one element),
            ' but the <> "" test already makes that case False.
            If i = 0 Or (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= ModuleMain.htConfig("FilterLinks"))) Then

                '赤レスで閲覧数が指定数以上の場合
                If (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= ModuleMain.htConfig("ResLinks"))) Then
                    ' Colour example with ResLinks = 3: "4,7,9" gets ResColor3, "4,7" gets
                    ' ResColor2, and "" gets ResColor1. Any non-empty entry meets the ElseIf's ">=
                    ' 1", because Split returns at least one element.
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor3") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf

                    ''赤レスで閲覧数が指定数未満 and レスリンク数が１以上
                ElseIf (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= 1)) Then
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor2") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf

                    '黒レス
                Else
                    ' Posts with no links use ResColor1; this includes post 1 when it has none.
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor1") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf
                End If

            Else
                '以下 if文 条件を満たさないものの処理
                'WebBrowserのdisplay属性をnoneにして隠す
                '赤レスで閲覧数が指定数以上の場合
                If (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= ModuleMain.htConfig("ResLinks"))) Then
                    ' Same three-colour rule as the visible branch; the only difference is the
                    ' display:none style on both the dt and the dd.
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor3") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf

                    ''赤レスで閲覧数が指定数未満 and レスリンク数が１以上
                ElseIf (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= 1)) Then
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor2") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf

                    '黒レス
                Else
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor1") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(1, strArrDat1(3)) & "</dd>" & vbCrLf

                End If
                '条件を満たさないものの処理終わり
            End If
        Next

        ' The page is built as one string, declared as UTF-8, and handed to DocumentText.
        strSource = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd"">" & vbCrLf
        strSource &= "<html lang=""ja"">" & vbCrLf
        strSource &= "<head>" & vbCrLf
        strSource &= "<meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"">" & vbCrLf
        strSource &= "<meta http-equiv=""content-style-type"" content=""text/css"">" & vbCrLf
        strSource &= "<meta http-equiv=""content-script-type"" content=""text/javascript"">" & vbCrLf
        ' CSS and script come from ModuleMain and are inlined in the head, so both tabs share the
        ' same styling and script.
        strSource &= ModuleMain.fncCss()
        strSource &= ModuleMain.fncLoadJs()
        strSource &= "<title>" & strTitle & "</title>" & vbCrLf
        strSource &= "</head>" & vbCrLf
        ' onContextMenu and onDrag return false inside the page as well, alongside the context
        ' menu already disabled on the control.
        strSource &= "<body onContextMenu=""return false;"" onDrag=""return false;"">" & vbCrLf
        ' strHtmlAd1 goes above the heading and strHtmlAd2 below the list; subViewTab2 uses the
        ' opposite order.
        strSource &= ModuleMain.strHtmlAd1 & vbCrLf
        strSource &= "<h1>" & strTitle & "</h1>" & vbCrLf
        strSource &= "<dl>" & vbCrLf
        strSource &= strBodyPart
        strSource &= "</dl>" & vbCrLf
        strSource &= ModuleMain.strHtmlAd2 & vbCrLf
        strSource &= "<br>" & vbCrLf
        strSource &= "</body>" & vbCrLf
        strSource &= "</html>" & vbCrLf

        '表示
        WebBrowser1.DocumentText = strSource

    End Sub

    'TAB 2
    '旧 sysyoboard
    Public Sub subViewTab2(ByVal strTitle As String, ByVal strArrDat() As String)

        ' Builds the second tab with the same colour rules as subViewTab1 but a different
        ' visibility test. Post 1 and posts whose raw body has an image URL or a video-site link
        ' are shown. FilterLinks is not used here.
        Dim strSource As String
        Dim strArrDat1() As String
        Dim strBodyPart As String = ""

        'レスのループ
        For i As Integer = 0 To strArrDat.Length - 2
            strArrDat1 = Split(strArrDat(i), "<>")
            ModuleMain.strArrRes(i) = ModuleMain.strArrRes(i).Trim(","c)

            'レス筆頭とレス画像を含む場合
            If i = 0 Or ModuleMain.CountStr(strArrDat1(3), "ttp://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+(\.jpg|\.gif|\.png)") > 0 Or (strArrDat1(3).IndexOf("ttp://www.youtube.com/") >= 0) Or (strArrDat1(3).IndexOf("ttp://www.nicovideo.jp/") >= 0) Then

                '赤レスで閲覧数が指定数以上の場合
                If (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= ModuleMain.htConfig("ResLinks"))) Then
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor3") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                    ''赤レスで閲覧数が指定数未満 and レスリンク数が１以上
                ElseIf (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= 1)) Then
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor2") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                    '黒レス
                Else
                    strBodyPart &= "<dt><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor1") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd>" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                End If

            Else
                '以下 if文 条件を満たさないものの処理
                'WebBrowserのdisplay属性をnoneにして隠す
                '赤レスで閲覧数が指定数以上の場合
                If (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= ModuleMain.htConfig("ResLinks"))) Then
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor3") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                    ''赤レスで閲覧数が指定数未満 and レスリンク数が１以上
                ElseIf (ModuleMain.strArrRes(i) <> "" And (ModuleMain.strArrRes(i).Split(","c).Length >= 1)) Then
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor2") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                    '黒レス
                Else
                    strBodyPart &= "<dt style=""display: none;""><a name=""" & CStr(i + 1) & """ style=""color:" & ModuleMain.htConfig("ResColor1") & """>" & _
                        CStr(i + 1) & "</a> ：<span id=""namae"">" & ModuleMain.fncCv1(strArrDat1(0)) & "</span>[" & _
                        ModuleMain.fncCv1(strArrDat1(1)) & "]：" & ModuleMain.fncCv1(strArrDat1(2)) & "</dt><dd style=""display: none;"">" & _
                        ModuleMain.fncCv2(2, strArrDat1(3)) & "</dd>" & vbCrLf

                End If
                '条件を満たさないものの処理終わり
            End If

        Next

        strSource = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01 Transitional//EN"" ""http://www.w3.org/TR/html4/loose.dtd"">" & vbCrLf
        strSource &= "<html lang=""ja"">" & vbCrLf
        strSource &= "<head>" & vbCrLf
        'Shift_JIS
        strSource &= "<meta http-equiv=""content-type"" content=""text/html; charset=Shift_JIS"">" & vbCrLf
        strSource &= "<meta http-equiv=""content-style-type"" content=""text/css"">" & vbCrLf
        strSource &= "<meta http-equiv=""content-script-type"" content=""text/javascript"">" & vbCrLf
        strSource &= ModuleMain.fncCss()
        strSource &= ModuleMain.fncLoadJs()
        strSource &= "<title>" & strTitle & "</title>" & vbCrLf
        strSource &= "</head>" & vbCrLf
        strSource &= "<body onContextMenu=""return false;"" onDrag=""return false;"">" & vbCrLf
        ' The ad blocks are in reverse order compared with tab 1.
        strSource &= ModuleMain.strHtmlAd2 & vbCrLf
        strSource &= "<h1>" & strTitle & "</h1>" & vbCrLf
        strSource &= "<dl>" & vbCrLf
        strSource &= strBodyPart
        strSource &= "</dl>" & vbCrLf
        strSource &= ModuleMain.strHtmlAd1 & vbCrLf
        strSource &= "<br>" & vbCrLf
        strSource &= "</body>" & vbCrLf
        strSource &= "</html>" & vbCrLf

        '表示
        WebBrowser2.DocumentText = strSource

    End Sub

#End Region

    'その他
#Region "その他イベント"

    'フォーカス
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Changing tabs moves focus into the shown browser, so keyboard shortcuts reach it at
        ' once.
        Select Case Me.TabControl1.SelectedTab.Name
            Case "tab1"
                WebBrowser1.Focus()

            Case "tab2"
                WebBrowser2.Focus()


        End Select
    End Sub

    'タスクトレイメニュー「表示/非表示」
    Private Sub trayShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayShow.Click
        'フォーム表示/非表示
        If Me.Visible = True Then
            ' Toggles visibility without recording the window state, unlike the left-click handler
            ' on the tray icon.
            Me.Visible = False
        Else
            Me.Visible = True
            Me.Activate()
        End If
    End Sub
    'タスクトレイメニュー「オプション」
    Private Sub trayOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayOption.Click
        tsmenuOption_Click(Nothing, Nothing)
    End Sub
    'タスクトレイメニュー「終了」
    Private Sub trayQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trayQuit.Click
        tsmenuQuit_Click(Nothing, Nothing)
    End Sub

    'タスクトレイアイコンダブルクリック
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
    End Sub

    'タスクトレイアイコンクリック
    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' A left click toggles the window: when hidden, subShowWindow restores it; when visible,
        ' the current WindowState is saved as text before hiding.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.Visible = False Then
                subShowWindow()
            Else
                ModuleMain.strPrevWinState = Me.WindowState.ToString
                Me.Visible = False
            End If
        End If
    End Sub

    'タスクトレイからウィンドウを表示
    Public Sub subShowWindow()
        ' The taskbar entry and visibility are restored before the window state is adjusted.
        Me.ShowInTaskbar = True
        Me.Visible = True
        Me.Activate()
        ' Only a minimized window is changed. "Normal" restores Normal; "Maximized" or anything
        ' else, including "" and "Minimized", maximizes. For example, minimizing from Normal
        ' through tsmenuMinimize stores "Normal", so the window returns at its normal size.
        If Me.WindowState = FormWindowState.Minimized Then
            Select Case ModuleMain.strPrevWinState
                Case FormWindowState.Normal.ToString
                    Me.WindowState = FormWindowState.Normal
                Case FormWindowState.Maximized.ToString
                    Me.WindowState = FormWindowState.Maximized
                Case Else
                    Me.WindowState = FormWindowState.Maximized
            End Select
        End If
        ' Cleared so a stale state is not reused on the next restore.
        ModuleMain.strPrevWinState = ""
    End Sub

    'タスクトレイに格納
    Private Sub FormMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'タスクトレイに格納
        If ModuleMain.htConfig("TaskTray") = 1 And Me.WindowState = FormWindowState.Minimized Then
            '最小化ならトレイに格納
            Me.Visible = False
        End If
    End Sub

#End Region

#Region "WebBrowserコントロールイベント"

    ''' <summary>
    ''' Completion in a background tab is ignored, so it cannot overwrite the visible tab's status.
    ''' Setting DocumentText ends here, after which focus is reapplied.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        'ドキュメント遷移
        If Me.TabControl1.SelectedTab.Name = "tab1" Then
            Me.tslblStatus.Text = Me.WebBrowser1.StatusText
            Call subWebBrowserFocus()
        End If
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        'リンクナビゲーション
        Dim strArgs As String = ""
        ' DocumentText loads as about:blank, and any URL containing strAdsDomain is also allowed
        ' to load in place. Every other navigation is cancelled.
        If e.Url.ToString = "about:blank" Or (e.Url.ToString.IndexOf(ModuleMain.strAdsDomain) >= 0) Then
            '広告
        Else
            ' Cancelling comes first, so URLs that fncIsWebUrl rejects never load in the control
            ' either.
            e.Cancel = True
            If Not fncIsWebUrl(e.Url) Then Exit Sub
            If ModuleMain.htConfig("BrowserFlag") = 1 Then
                Try
                    strArgs = ModuleMain.htConfig("BrowserArg").ToString.Replace("[URL]", e.Url.AbsoluteUri)
                    Diagnostics.Process.Start(CStr(ModuleMain.htConfig("BrowserPath")), strArgs)
                Catch ex As Exception
                    ' A launch failure is reported with a tag naming the handler and branch, and
                    ' the navigation stays cancelled.
                    ModuleMain.subErrorMessage("WebBrowser1_Navigating#1", ex)
                End Try
            Else
                Try
                    Diagnostics.Process.Start(e.Url.ToString)
                Catch ex As Exception
                    ModuleMain.subErrorMessage("WebBrowser1_Navigating#2", ex)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' New-window requests are cancelled, so content can never open a separate browser window from
    ''' this control.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        '新たなウィンドウをキャンセル
        e.Cancel = True
    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        'ロクでもないステータスを黙らす
        Dim strTempHttp As String = Strings.Left(Me.WebBrowser1.StatusText, 4).ToLower
        If Me.TabControl1.SelectedTab.Name = "tab1" And strTempHttp <> "http" And strTempHttp <> "abou" Then
            Me.tslblStatus.Text = Me.WebBrowser1.StatusText
        End If
    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        'ドキュメント遷移
        If Me.TabControl1.SelectedTab.Name = "tab2" Then
            Me.tslblStatus.Text = Me.WebBrowser2.StatusText
            Call subWebBrowserFocus()
        End If
    End Sub

    ''' <summary>
    ''' Same rules as WebBrowser1_Navigating; only the error tags differ, so messages show which tab
    ''' failed.
    ''' </summary>
    Private Sub WebBrowser2_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser2.Navigating
        'リンクナビゲーション
        Dim strArgs As String = ""
        If e.Url.ToString = "about:blank" Or (e.Url.ToString.IndexOf(ModuleMain.strAdsDomain) >= 0) Then
            '広告
        Else
            e.Cancel = True
            If Not fncIsWebUrl(e.Url) Then Exit Sub
            If ModuleMain.htConfig("BrowserFlag") = 1 Then
                Try
                    strArgs = ModuleMain.htConfig("BrowserArg").ToString.Replace("[URL]", e.Url.AbsoluteUri)
                    Diagnostics.Process.Start(CStr(ModuleMain.htConfig("BrowserPath")), strArgs)
                Catch ex As Exception
                    ModuleMain.subErrorMessage("WebBrowser2_Navigating#1", ex)
                End Try
            Else
                Try
                    Diagnostics.Process.Start(e.Url.ToString)
                Catch ex As Exception
                    ModuleMain.subErrorMessage("WebBrowser2_Navigating#2", ex)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' New-window requests from tab 2 are cancelled, as in tab 1.
    ''' </summary>
    Private Sub WebBrowser2_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser2.NewWindow
        e.Cancel = True
    End Sub

    Private Sub WebBrowser2_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser2.StatusTextChanged
        'ロクでもないステータスを黙らす
        Dim strTempHttp As String = Strings.Left(Me.WebBrowser2.StatusText, 4).ToLower
        ' Same filter as tab 1; only tab 2's own browser updates the label while tab 2 is
        ' selected.
        If Me.TabControl1.SelectedTab.Name = "tab2" And strTempHttp <> "http" And strTempHttp <> "abou" Then
            Me.tslblStatus.Text = Me.WebBrowser2.StatusText
        End If
    End Sub

    Private Function fncIsWebUrl(ByVal objUrl As Uri) As Boolean
        ' Only an absolute http or https URI passes. Relative URIs and schemes such as file or
        ' mailto return False, and the Navigating handlers then drop the link silently.
        Return objUrl IsNot Nothing AndAlso objUrl.IsAbsoluteUri AndAlso _
            (objUrl.Scheme = Uri.UriSchemeHttp OrElse objUrl.Scheme = Uri.UriSchemeHttps)
    End Function

    Public Sub subWebBrowserFocus()
        '一つのWebBrowser内にグローバルメニューやフォームコントロール・iframe枠があり動かないバグに対応する
        Dim tpPage As TabPage = Me.TabControl1.SelectedTab
        ' The tab page gets focus first and the browser second. The browser is chosen by index
        ' here, while other handlers match tab names, so index order and names must stay in step.
        tpPage.Focus()
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Me.WebBrowser1.Focus()

            Case 1
                Me.WebBrowser2.Focus()
        End Select
    End Sub

#End Region

End Class
