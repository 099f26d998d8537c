Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module ModuleMain

    ''' <summary>
    ''' Holds the application folder, with no trailing separator; the code joins it with "\" and a
    ''' file name to build the paths of blank_image.png, getting_file.png and popup.js.
    ''' </summary>
    Public strDirBase As String     'アプリケーションのパス
    Public strAppName As String     'アプリケーション名
    Public strEmail As String      'メールアドレス
    Public strAppDesc As String     'アプリケーションの紹介文

    Public strAppKey As String      'キー

    Public strCountry As String     '国(Ads用)
    Public strLanguage As String    '言語(Ads用)
    Public strAdsDomain As String   '置換前のドメイン
    ''' <summary>
    ''' Base address for the ad request; subAds adds the escaped thread URL and title to it as the
    ''' query parameters url and title.
    ''' </summary>
    Public strAdsUrl As String      '置換後のドメイン
    ''' <summary>
    ''' Filled by subAds with the block from the "Ad1 Begin" comment through the "Ad1 End" comment,
    ''' both markers included, or with an empty string when the request or the extraction fails.
    ''' </summary>
    Public strHtmlAd1 As String    '広告1
    Public strHtmlAd2 As String    '広告2

    Public strUrlThread As String   'スレッドのＵＲＬ
    Public strPathDat As String     'datファイル
    Public strPathIdx As String     'idxファイル
    Public strDatID As String       'datファイルのID

    ''' <summary>
    ''' Reverse reference table with 1003 slots: slot n-1 gathers, as a comma-separated string, the
    ''' row numbers of every post that quotes post n. For example, row 7 quoting 3 appends "7," to
    ''' slot 2.
    ''' </summary>
    Public strArrRes(1002) As String        'strArrRes(intRowNum - 1)

    ''' <summary>
    ''' Current settings keyed by name. Values begin as strings from subVarDefault, and
    ''' subVarIniFile turns the numeric ones into Double with Val, so a comparison such as = 1
    ''' relies on late-bound conversion.
    ''' </summary>
    Public htConfig As New Hashtable    'ヘッダー 変数名,値
    ''' <summary>
    ''' Untouched copy of the defaults, used by subVarIniFile to replace values that fall outside
    ''' their range.
    ''' </summary>
    Public htDefault As New Hashtable   'デフォルト値 変数名,値

    Public htDesc As New Hashtable      '説明 変数名,値
    ''' <summary>
    ''' Each of the 28 entries has the form "name;description;default". Their order also fixes the
    ''' order of keys in the saved ini file.
    ''' </summary>
    Public strArrDef(27) As String      '初期パラメーター

    ''' <summary>
    ''' Running count of thumbnails, indexed by tab number 1 or 2, so slot 0 is never touched here.
    ''' Nothing in this module resets it, so the limit of 10 direct loads in fncImageThumb counts
    ''' across calls.
    ''' </summary>
    Public intImageCount(2) As Integer  '画像カウント

    Public strPrevWinState As String    '最小化前のウィンドウ状態


    '文字列中の該当文字列数を返す(正規表現)
    'Argument
    '  strText     総合文字列
    '  strRegex    正規表現
    'Return
    '  該当文字列数
    '用途：右ペインのリスト作成時に使われる
    Public Function CountStr(ByVal strText As String, ByVal strRegex As String) As Integer

        ' The pattern is matched case-insensitively, and an empty text yields 0.
        Dim reg As Regex = New Regex(strRegex, RegexOptions.IgnoreCase)
        Dim mc As MatchCollection = reg.Matches(strText)

        Return mc.Count
    End Function

    '参照(＞＞数字)をピックアップ
    'Argument
    '  intRowNum   行番号
    '  strText     レス本文
    '用途：左ペインのresban抽出に使われる
    Public Sub subExtRes(ByVal intRowNum As Integer, ByVal strText As String)

        Dim strNum As String
        Dim dblNum As Double
        Dim reg As Regex
        Dim mc As MatchCollection

        ' Matches a quote written as "&gt;&gt;12" or "&gt;12" in already HTML-encoded text, so the
        ' stripped remainder is the plain number.
        reg = New Regex("&gt;&gt;?[0-9]+", RegexOptions.IgnoreCase)
        mc = reg.Matches(strText)

        For Each m As Match In mc
            strNum = m.Value.Replace("&gt;", "").Trim
            ' Val reads the leading digits as a Double. For example, "&gt;&gt;12" becomes "12" and
            ' then 12.
            dblNum = Val(strNum)
            ' Only targets from 1 to 1003 are recorded, which keeps the zero-based index inside
            ' strArrRes. A post that quotes the same target twice is appended twice.
            If dblNum >= 1 And dblNum <= strArrRes.Length Then
                ' A slot starts as Nothing, and VB string concatenation treats Nothing as empty,
                ' so the first append yields "5," and the next one "5,9,".
                strArrRes(CInt(dblNum - 1)) += intRowNum.ToString + ","
            End If
        Next
    End Sub

    '左ペイン　本文の置換処理１
    'Argument
    '  strText  レス本文
    'Return
    '  置換後の文字列
    '用途：左ペイン(全般)
    Public Function fncCv1(ByVal strText As String)

        strText = strText.Replace("http://", Chr(9) + "://")
        ' "$&" puts the whole match into both the href and the link text.
        strText = Regex.Replace(strText, "ttp://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", "<a href=" + Chr(34) + "$&" + Chr(34) + ">$&</a>")
        strText = strText.Replace(Chr(9) + "://", "http://")
        strText = Regex.Replace(strText, "http://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", "<a href=" + Chr(34) + "$&" + Chr(34) + ">$&</a>")
        strText = strText.Replace("<a href=" + Chr(34) + "ttp://", "<a href=" + Chr(34) + "http://")
        Return strText
    End Function


    '左ペイン　本文の置換処理２
    'Argument
    '  intTabNo    タブ番号(1 or 2)
    '  strText     レス本文
    'Return
    '  置換後の文字列
    '用途：右ペイン(赤レス・画像/動画)に使われる
    Public Function fncCv2(ByVal intTabNo As Integer, ByVal strText As String)

        Dim strHtmlImage As String = "", strHtmlYou As String = "", strHtmlNico As String = ""

        ' Each tab has its own pair of switches. A tab number other than 1 or 2 adds no thumbnails
        ' and only links the text.
        Select Case intTabNo
            Case 1
                If htConfig("Tab1Image") = 1 Then
                    ' Thumbnails are taken from the raw text before the links are added. After
                    ' linking, every address appears twice, in the href and in the link text, and
                    ' would be matched twice.
                    strHtmlImage = fncImageThumb(intTabNo, strText)
                End If

                If htConfig("Tab1Movie") = 1 Then
                    strHtmlYou = fncYouTube(strText)
                    strHtmlNico = fncNicoVideo(strText)
                End If

            Case 2
                If htConfig("Tab2Image") = 1 Then
                    strHtmlImage = fncImageThumb(intTabNo, strText)
                End If

                If htConfig("Tab2Movie") = 1 Then
                    strHtmlYou = fncYouTube(strText)
                    strHtmlNico = fncNicoVideo(strText)
                End If
        End Select

        ' Same two-pass linking as in fncCv1.
        strText = strText.Replace("http://", Chr(9) + "://")
        strText = Regex.Replace(strText, "ttp://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", "<a href=" + Chr(34) + "$&" + Chr(34) + ">$&</a>")
        strText = strText.Replace(Chr(9) + "://", "http://")
        strText = Regex.Replace(strText, "http://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", "<a href=" + Chr(34) + "$&" + Chr(34) + ">$&</a>")
        strText = strText.Replace("<a href=" + Chr(34) + "ttp://", "<a href=" + Chr(34) + "http://")

        ' Media blocks go after the linked text in a fixed order: images, then YouTube, then the
        ' other video embed, each separated by a line break.
        If strHtmlImage <> "" Then strText += "<br>" + strHtmlImage
        If strHtmlYou <> "" Then strText += "<br>" + strHtmlYou
        If strHtmlNico <> "" Then strText += "<br>" + strHtmlNico

        Return strText
    End Function


    '右ペイン 赤レスタブ 画像・動画タブに貼り付ける画像サムネイルを返す
    'Argument
    '  intTabNo    タブ番号(1 or 2)
    '  strText     文字列
    'Return
    '  画像のhtmlコード
    '用途：右ペイン(赤レス・画像/動画)の画像サムネイル
    Public Function fncImageThumb(ByVal intTabNo As Integer, ByVal strText As String)

        Dim reg As Regex
        Dim mc As MatchCollection
        Dim strImageName As String
        Dim strUrl As String
        Dim strHtml As String = ""
        Dim strBlank As String
        Dim strGetting As String

        reg = New Regex("ttp://[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+(\.jpg|\.gif|\.png)", RegexOptions.IgnoreCase)
        mc = reg.Matches(strText)
        ' Turns the local placeholder images into file URLs by swapping backslashes for forward
        ' slashes.
        strBlank = "file:///" + (ModuleMain.strDirBase + "\blank_image.png").Replace("\", "/")
        strGetting = "file:///" + (ModuleMain.strDirBase + "\getting_file.png").Replace("\", "/")

        For Each m As Match In mc

            strUrl = m.Value

            strUrl = strUrl.Replace("ttp://", "http://")

            intImageCount(intTabNo) += 1
            ' The name is unique within one tab, for example "im3". The script below uses it to
            ' reach the image through document.
            strImageName = "im" + intImageCount(intTabNo).ToString

            ' The first 10 images of a tab load at once at a height of 100.
            If intImageCount(intTabNo) <= 10 Then

                strHtml += "<a href=" + Chr(34) + strUrl + Chr(34) + "><img name=" + Chr(34) + strImageName + Chr(34) +
                           " src=" + Chr(34) + strUrl + Chr(34) + " height=" + Chr(34) + "100" + Chr(34) + " style=" + Chr(34) + "border:0;" + Chr(34) + "></a>" + vbNewLine

            Else

                ' Later images show the blank placeholder. On hover the script shows the "getting"
                ' image once, only while the source is still the blank one, and then loads the
                ' real address. Quotes and ampersands are escaped because the address sits inside
                ' a JavaScript string within an attribute.
                strHtml += "<span onmouseover=" + Chr(34) + "if (document." + strImageName + ".src.indexOf('blank_image.png')>=0){document." + strImageName +
                               ".src='" + strGetting + "'};document." + strImageName + ".src='" + strUrl.Replace("'", "\'").Replace("&", "&amp;") + "';document." + strImageName + ".height='100'" + Chr(34) + ">" + vbNewLine

                strHtml += "<a href=" + Chr(34) + strUrl + Chr(34) + "><img name=" + Chr(34) + strImageName + Chr(34) +
                           " src=" + Chr(34) + strBlank + Chr(34) + " style=" + Chr(34) + "border:0;" + Chr(34) + "></a></span>" + vbNewLine
            End If
        Next

        Return strHtml
    End Function


    '右ペイン 赤レスタブ 画像・動画タブに貼り付ける動画サムネイル(YouTube)を返す
    'Argument
    '  strText     文字列
    'Return
    '  YouTubeのhtmlコード
    '用途：右ペイン(赤レス・画像/動画)の動画サムネイル(YouTube)
    Public Function fncYouTube(ByVal strText As String)

        Dim strUrl As String
        Dim strVideo As String
        Dim reg As Regex
        Dim mc As MatchCollection

        ' Only addresses on the www host with a watch path are matched, ignoring case.
        reg = New Regex("ttp://www\.youtube\.com/watch[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", RegexOptions.IgnoreCase)
        mc = reg.Matches(strText)
        strVideo = ""

        For Each m As Match In mc

            strUrl = m.Value
            strVideo += "<object width=" + Chr(34) + "266" + Chr(34) + " height=" + Chr(34) + "200" + Chr(34) + ">" + _
            "<param name=" + Chr(34) + "movie" + Chr(34) + " value=" + Chr(34) + "http://www.youtube.com/v/" + _
            strUrl.Replace("ttp://www.youtube.com/watch?v=", "") + "&hl=ja_JP&fs=1&" + Chr(34) + "></param>" + _
            "<param name=" + Chr(34) + "allowFullScreen" + Chr(34) + " value=" + Chr(34) + "false" + Chr(34) + "></param>" + _
            "<param name=" + Chr(34) + "allowscriptaccess" + Chr(34) + " value=" + Chr(34) + "always" + Chr(34) + "></param>" + _
            "<embed src=" + Chr(34) + "http://www.youtube.com/v/" + _
            strUrl.Replace("ttp://www.youtube.com/watch?v=", "") + "&hl=ja_JP&fs=1&" + Chr(34) + " " + _
            "type=" + Chr(34) + "application/x-shockwave-flash" + Chr(34) + " " + _
            "allowscriptaccess=" + Chr(34) + "always" + Chr(34) + " " + _
            "allowfullscreen=" + Chr(34) + "false" + Chr(34) + " " + _
            "width=" + Chr(34) + "266" + Chr(34) + " height=" + Chr(34) + "200" + Chr(34) + "></embed></object>&nbsp;" + vbNewLine

        Next

        ' Trim drops the trailing line break after the last embed.
        Return strVideo.Trim
    End Function

    '右ペイン 赤レスタブ 画像・動画タブに貼り付ける動画サムネイル(ニコニコ動画)を返す
    'Argument
    '  strText     文字列
    'Return
    '  ニコニコ動画のhtmlコード
    '用途：右ペイン(赤レス・画像/動画)の動画サムネイル(ニコニコ動画)
    Public Function fncNicoVideo(ByVal strText As String)

        Dim strUrl As String
        Dim strVideo As String
        Dim reg As Regex
        Dim mc As MatchCollection

        reg = New Regex("ttp://www\.nicovideo\.jp/watch[-_.!~*'()a-zA-Z0-9;/?:@&=+$,%#]+", RegexOptions.IgnoreCase)
        mc = reg.Matches(strText)
        strVideo = ""

        For Each m As Match In mc

            strUrl = m.Value
            ' The part after "watch/" becomes the id in the thumbnail script address, with a fixed
            ' size of 266 by 200.
            strVideo += "<script type=" + Chr(34) + "text/javascript" + Chr(34) + _
            " src=" + Chr(34) + "http://ext.nicovideo.jp/thumb_watch/" + _
            strUrl.Replace("ttp://www.nicovideo.jp/watch/", "") + "?" + "w=266&h=200" + _
            Chr(34) + "></script>&nbsp;" + vbNewLine
        Next

        Return strVideo.Trim
    End Function

    '広告を取得する
    '用途：左ペインのWebBrowse1(広告ブラウザ)で使われる
    Public Sub subAds(ByVal strTitle As String)

        Dim reqHttp As HttpWebRequest
        Dim resHttp As HttpWebResponse = Nothing
        Dim strm As Stream
        Dim objReader As StreamReader
        Dim strText As String
        Dim strAdsUrlFull As String
        Dim strStart As String
        Dim strFinish As String
        Dim intIndexStart As Integer
        Dim intIndexFinish As Integer

        Try
            ' Both values are percent-encoded, so characters such as & or ? in the thread title
            ' cannot break the query.
            strAdsUrlFull = strAdsUrl + "?url=" + Uri.EscapeDataString(strUrlThread) + "&" + "title=" + Uri.EscapeDataString(strTitle)

            reqHttp = DirectCast(WebRequest.Create(strAdsUrlFull), HttpWebRequest)
            ' A 2-second limit keeps a slow ad server from holding up the caller, because a
            ' timeout raises an exception that the Catch below turns into empty ads.
            reqHttp.Timeout = 2000
            resHttp = DirectCast(reqHttp.GetResponse(), HttpWebResponse)
            strm = resHttp.GetResponseStream()
            objReader = New StreamReader(strm)
            strText = objReader.ReadToEnd()
            objReader.Close()
            strm.Close()

            strStart = "<!-- Ad1 Begin -->"
            strFinish = "<!-- Ad1 End -->"
            intIndexStart = strText.IndexOf(strStart)
            intIndexFinish = strText.IndexOf(strFinish)
            ' The extracted slice runs from the start of the begin marker through the end of the
            ' end marker. For example, a begin marker at 10 and an end marker at 50 that is 16
            ' long give Substring(10, 56). A missing marker gives -1 and makes Substring throw,
            ' which clears both ads.
            strHtmlAd1 = strText.Substring(intIndexStart, intIndexFinish - intIndexStart + strFinish.Length)

            strStart = "<!-- Ad2 Begin -->"
            strFinish = "<!-- Ad2 End -->"
            intIndexStart = strText.IndexOf(strStart)
            intIndexFinish = strText.IndexOf(strFinish)
            strHtmlAd2 = strText.Substring(intIndexStart, intIndexFinish - intIndexStart + strFinish.Length)

        Catch ex As Exception

            ' Both ads are cleared together, even when Ad1 was already extracted before Ad2
            ' failed.
            strHtmlAd1 = ""
            strHtmlAd2 = ""
        Finally
            ' The response is closed on every path, including after a timeout or a parse failure.
            If resHttp IsNot Nothing Then resHttp.Close()
        End Try
    End Sub

    'エラーメッセージのサブルーチン
    'Argument
    '  strProcedure    プロシージャ
    '  ex              例外
    Public Sub subErrorMessage(ByVal strProcedure, ByVal ex)

        MessageBox.Show(strProcedure.ToString + vbNewLine & ex.message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    '今メッセージキューにあるメッセージを処理する
    '用途：左ペインのQueryボタン、右ペインの読込ボタンクリック時に、リストが書き換わる度に呼ばれる(大量に呼ばれる)
    '画面の再描画が行われないため、UIが固まって見えるのを防ぐ
    Public Sub subDoEvents()

        ' Pumps the queue three times per call, so pending paint and input messages get handled
        ' while a long loop runs.
        For i As Integer = 1 To 3
            Application.DoEvents()
        Next
    End Sub

    '色(RGB)の各値を文字列配列で返す
    'Argument
    '  clrColor    色
    'Return
    '  "R";"G";"B"のVB配置の文字列配列
    Public Function fncColorVbNum(ByVal clrColor As Color)

        Dim strNum(2) As String

        strNum(0) = clrColor.R
        strNum(1) = clrColor.G
        strNum(2) = clrColor.B

        Return strNum
    End Function

    '色文字列(RGB)のRGB値を#から始まって全て連結して返す
    'Argument
    '  clrColor    色
    'Return
    '  "#RGB"の文字列
    Public Function fncColorVbHex(ByVal clrColor As Color) As String

        ' X2 gives two uppercase hex digits per component, so (255,128,0) becomes "#FF8000".
        Return String.Format("#{0:X2}{1:X2}{2:X2}", clrColor.R, clrColor.G, clrColor.B)
    End Function

    '色コードN(R数値　コロン　G数値　コロン　B数値)を色文字列(RGB)に変換して返す
    'Argument
    '  intR    R値(0-255)
    '  intG    G値(0-255)
    '  intB    B値(0-255)
    'Return
    '  色
    Public Function fncColorNumVb(ByVal intR As Integer, ByVal intG As Integer, ByVal intB As Integer) As Color

        Dim clrColor As Color
        ' Color.FromArgb throws ArgumentException for any component outside 0 to 255.
        clrColor = Color.FromArgb(intR, intG, intB)
        Return clrColor
    End Function

    '色コードH("#"から始まって連結して表される6桁の16進数)を色文字列(RGB)に変換して返す
    'Argument
    '  strColor 色(#から始まって連結して表される6桁の16進数)
    'Return
    '  色
    Public Function fncColorHexVb(ByVal strColor As String) As Color

        Dim clrColor As Color

        ' Only a 7-character string is parsed, and its first character is not checked. "#FF8000"
        ' gives 255,128,0. Any other length gives black, and non-hex digits make Convert.ToInt32
        ' throw.
        If strColor.Length = 7 Then
            clrColor = Color.FromArgb( _
                    Convert.ToInt32(strColor.Substring(1, 2), 16), _
                    Convert.ToInt32(strColor.Substring(3, 2), 16), _
                    Convert.ToInt32(strColor.Substring(5, 2), 16))
        Else
            clrColor = Color.FromArgb(0, 0, 0)
        End If
        Return clrColor
    End Function

    'デフォルトのパラメーターを設定
    Public Sub subVarDefault()

        ' Must run before subVarIniFile, because the loader accepts only keys that already exist
        ' in htConfig.
        strArrDef(0) = "LocationX;ウィンドウの位置 X座標;100"
        strArrDef(1) = "LocationY;ウィンドウの位置 Y座標;100"
        strArrDef(2) = "Width;ウィンドウの横幅;800"
        strArrDef(3) = "Height;ウィンドウの高さ;600"
        strArrDef(4) = "Maxmize;起動時に最大化する;0"
        strArrDef(5) = "TaskTray;タスクトレイに常駐する;0"

        strArrDef(6) = "BrowserFlag;外部ブラウザの有無;0"
        ' An empty default still splits into three parts, with an empty third part, so htConfig
        ' holds "" for this key.
        strArrDef(7) = "BrowserPath;外部ブラウザのパス;"
        strArrDef(8) = "BrowserArg;外部ブラウザのパラメータ;"


        strArrDef(9) = "ResColor1;リンクが無いレス番の色;#000080"
        strArrDef(10) = "ResColor2;リンクされたレス番の色;#800080"
        strArrDef(11) = "ResColor3;リンクが多いレス番の色;#FF0000"
        strArrDef(12) = "ResLinks;リンクが多いレス番のリンク数;2"
        strArrDef(13) = "FilterLinks;抽出するレス番のリンク数;2"
        strArrDef(14) = "LetterColor;文字色;#000000"
        strArrDef(15) = "LinkColor;リンクの色;#0000FF"
        strArrDef(16) = "NameColor;名前欄の色;#008000"
        strArrDef(17) = "TitleColor;タイトルの文字色;#FF0000"
        strArrDef(18) = "BgColor;背景色;#FFFFFF"
        strArrDef(19) = "PopupColor;ポップアップの背景色;#FFFFE0"
        strArrDef(20) = "FontSize;フォントの大きさ;24"
        strArrDef(21) = "BgImageFlag;背景画像の有無;0"
        strArrDef(22) = "BgImagePath;背景画像のパス;"

        strArrDef(23) = "LastTab;最後に選択されたタブ;1"
        strArrDef(24) = "Tab1Image;赤レスタブの画像サムネイル表示;1"
        strArrDef(25) = "Tab1Movie;赤レスタブの動画サムネイル表示;1"
        strArrDef(26) = "Tab2Image;画像・動画タブの画像サムネイル表示;1"
        strArrDef(27) = "Tab2Movie;画像・動画タブの動画サムネイル表示;1"

        Dim strItem() As String
        Dim i As Integer

        For i = 0 To strArrDef.Length - 1
            ' Each entry is split into name, description and default. The default is stored in
            ' both htConfig and htDefault, so later clamping can restore it.
            strItem = Split(strArrDef(i), ";")
            htDesc(strItem(0)) = strItem(1)
            htConfig(strItem(0)) = strItem(2)
            htDefault(strItem(0)) = strItem(2)
        Next
    End Sub

    'アプリケーションのパスからインメモリーiniファイルを作成
    Public Sub subVarIniFile()

        Dim strIniFile As String
        Dim strLine As String, splData() As String

        Try
            ' The ini file sits next to the executable, with the same name and a .ini extension.
            strIniFile = IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")

            ' When there is no file, the values stay as the string defaults and the Val conversion
            ' and clamping below are skipped.
            If Not File.Exists(strIniFile) Then Exit Sub

            Dim srIni As New StreamReader(strIniFile, System.Text.Encoding.Default)

            Do
                strLine = srIni.ReadLine
                If strLine Is Nothing Then Exit Do

                ' Blank lines, lines starting with "#" and lines without "=" are ignored.
                If strLine <> "" AndAlso (strLine.Substring(0, 1) <> "#" And strLine.Contains("=") = True) Then
                    ' Only the first "=" becomes a tab, so "BrowserArg=a=b" keeps "a=b" as the
                    ' value, though a value is cut at any tab it already contains.
                    strLine = Replace(strLine, "=", vbTab, 1, 1)
                    splData = Split(strLine, vbTab)

                    ' Unknown keys are dropped, and an empty value keeps the default.
                    If htConfig.ContainsKey(splData(0)) = True And splData(1) <> "" Then
                        htConfig(splData(0)) = splData(1)
                    End If
                End If
            Loop
            srIni.Close()


            ' Val turns numeric text into Double, and text that is not numeric becomes 0. Color
            ' and path keys stay strings.
            htConfig("LocationX") = Val(htConfig("LocationX"))
            htConfig("LocationY") = Val(htConfig("LocationY"))
            htConfig("Width") = Val(htConfig("Width"))
            htConfig("Height") = Val(htConfig("Height"))
            htConfig("Maxmize") = Val(htConfig("Maxmize"))
            htConfig("TaskTray") = Val(htConfig("TaskTray"))
            htConfig("Viewer") = Val(htConfig("Viewer"))
            htConfig("BrowserFlag") = Val(htConfig("BrowserFlag"))
            htConfig("ResLinks") = Val(htConfig("ResLinks"))
            htConfig("FilterLinks") = Val(htConfig("FilterLinks"))
            htConfig("FontSize") = Val(htConfig("FontSize"))
            htConfig("BgImageFlag") = Val(htConfig("BgImageFlag"))
            htConfig("LastTab") = Val(htConfig("LastTab"))
            htConfig("Tab1Image") = Val(htConfig("Tab1Image"))
            htConfig("Tab1Movie") = Val(htConfig("Tab1Movie"))
            htConfig("Tab2Image") = Val(htConfig("Tab2Image"))
            htConfig("Tab2Movie") = Val(htConfig("Tab2Movie"))

            If htConfig("LocationX") < 0 Then htConfig("LocationX") = 0
            If htConfig("LocationY") < 0 Then htConfig("LocationY") = 0
            ' Sizes below 640x480 fall back to the defaults. For example, Width=500 becomes 800.
            If htConfig("Width") < 640 Then htConfig("Width") = htDefault("Width")
            If htConfig("Height") < 480 Then htConfig("Height") = htDefault("Height")
            If htConfig("Maxmize") < 0 Then htConfig("Maxmize") = 0
            If htConfig("TaskTray") < 0 Then htConfig("TaskTray") = htDefault("TaskTray")
            If htConfig("BrowserFlag") < 0 Then htConfig("BrowserFlag") = htDefault("BrowserFlag")
            If htConfig("ResLinks") < 0 Then htConfig("ResLinks") = htDefault("ResLinks")
            If htConfig("FilterLinks") < 0 Then htConfig("FilterLinks") = htDefault("FilterLinks")
            If htConfig("FontSize") < 8 Then htConfig("FontSize") = htDefault("FontSize")
            If htConfig("BgImageFlag") < 0 Then htConfig("BgImageFlag") = htDefault("BgImageFlag")
            ' Tab numbers other than 1 or 2 revert to 1, and each thumbnail switch outside 0 to 1
            ' reverts to its default of 1.
            If htConfig("LastTab") < 1 Or htConfig("LastTab") > 2 Then htConfig("LastTab") = htDefault("LastTab")
            If htConfig("Tab1Image") < 0 Or htConfig("Tab1Image") > 1 Then htConfig("Tab1Image") = htDefault("Tab1Image")
            If htConfig("Tab1Movie") < 0 Or htConfig("Tab1Movie") > 1 Then htConfig("Tab1Movie") = htDefault("Tab1Movie")
            If htConfig("Tab2Image") < 0 Or htConfig("Tab2Image") > 1 Then htConfig("Tab2Image") = htDefault("Tab2Image")
            If htConfig("Tab2Movie") < 0 Or htConfig("Tab2Movie") > 1 Then htConfig("Tab2Movie") = htDefault("Tab2Movie")

        Catch ex As Exception

            ' Any failure, including reading the file, is reported in a message box, and the
            ' settings keep whatever they held at that point.
            subErrorMessage("subVarIniFile", ex)
        End Try
    End Sub

    'インメモリーiniファイルの情報をアプリケーションに反映
    Public Sub subReflectIni()

        ' CInt accepts both the Double values from the ini and the string defaults.
        FormMain.SetDesktopBounds(CInt(htConfig("LocationX")), CInt(htConfig("LocationY")), _
                                  CInt(htConfig("Width")), CInt(htConfig("Height")))

        If htConfig("Maxmize") = 1 Then FormMain.WindowState = FormWindowState.Maximized

        If htConfig("TaskTray") = 1 Then
            FormMain.NotifyIcon1.Visible = True
        Else
            FormMain.NotifyIcon1.Visible = False
        End If
    End Sub

    'インメモリーiniファイルをiniファイルに保存する
    Public Sub subSaveConfig()

        Dim i As Integer

        Try
            ' The current window position and size replace the stored values before they are
            ' written.
            htConfig("LocationX") = FormMain.Location.X
            htConfig("LocationY") = FormMain.Location.Y
            htConfig("Width") = FormMain.Width
            htConfig("Height") = FormMain.Height

            If htConfig("LocationX") < 0 Then htConfig("LocationX") = 0
            If htConfig("LocationY") < 0 Then htConfig("LocationY") = 0

            ' SelectedIndex is zero-based, so adding 1 matches the 1-or-2 range that subVarIniFile
            ' enforces.
            htConfig("LastTab") = FormMain.TabControl1.SelectedIndex + 1

            Dim strSaveData As String = "", arr() As String

            ' Keys are written as name=value lines in strArrDef order, so descriptions and keys
            ' outside the defaults are never saved.
            For i = 0 To strArrDef.Length - 1
                arr = Split(strArrDef(i), ";")

                If htConfig.ContainsKey(arr(0)) = True Then
                    strSaveData &= arr(0) + "=" & htConfig(arr(0)) & vbNewLine
                End If
            Next

            Dim strIniFile As String = IO.Path.ChangeExtension(Application.ExecutablePath, ".ini")

            ' False overwrites the file, and Encoding.Default matches the encoding subVarIniFile
            ' reads with.
            Dim swIniFile As New System.IO.StreamWriter(strIniFile, False, System.Text.Encoding.Default)
            swIniFile.Write(strSaveData)
            swIniFile.Close()

        Catch ex As Exception
            subErrorMessage("subSaveConfig", ex)
        End Try
    End Sub

    '右ペイン 本文用スタイルシートを取得する
    'Return
    '  スタイルシートのHTML
    '用途：右ペイン(スレッド)のブラウザにより表示される
    Public Function fncCss()

        Dim strCss As String = ""

        strCss += "<style type=text/css>" + vbNewLine
        strCss += "body, div, dl, dt, dd," + _
                  "ul, ol, li," + _
                  "h1, h2, h3, h4, h5, h6," + _
                  "pre, form, fieldset," + _
                  "input, textarea," + _
                  "p, blockquote, th, td {" + vbNewLine
        strCss += "  margin: 0;" + vbNewLine
        strCss += "  padding: 0;" + vbNewLine
        strCss += "}" + vbNewLine
        strCss += "" + vbNewLine

        strCss += "body {" + vbNewLine
        strCss += "  font-family: 'ＭＳ Ｐゴシック',sans-serif;" + vbNewLine
        ' Colors are inserted exactly as stored, so they are expected in the "#RRGGBB" form that
        ' the defaults use.
        strCss &= "  background-color:" & htConfig("BgColor") & ";" & vbNewLine

        If htConfig("BgImageFlag") = 1 Then
            ' The path's backslashes become forward slashes so it works as a file URL.
            strCss += "  background-image:url('file:///" + htConfig("BgImagePath").ToString.Replace("\", "/") + "');" & vbNewLine
        Else
            strCss += "  background-image:none;" & vbNewLine
        End If

        strCss += "  background-repeat:no-repeat;" + vbNewLine
        strCss += "  background-attachment:fixed;" + vbNewLine
        strCss &= "  color:" & htConfig("LetterColor") & ";" & vbNewLine
        ' The font size is a pixel value, and subVarIniFile raises anything below 8 back to the
        ' default of 24.
        strCss &= "  font-size:" & htConfig("FontSize") & "px;" & vbNewLine
        strCss += "  line-height:120%;" + vbNewLine
        strCss += "}" + vbNewLine
        strCss += "" + vbNewLine

        strCss += "h1 {" + vbNewLine
        strCss += "  font-family: 'ＭＳ Ｐゴシック',sans-serif;" + vbNewLine
        strCss &= "  color:" & htConfig("TitleColor") & ";" & vbNewLine
        strCss += "  font-weight:400;" + vbNewLine
        strCss &= "  font-size:" & htConfig("FontSize") & "px;" & vbNewLine
        strCss += "  padding: 10px 5px;" + vbNewLine
        strCss += "  clear: both;" + vbNewLine
        strCss += "}" + vbNewLine
        strCss += "" + vbNewLine

        ' These ids are meant for name and reply-number elements in the thread HTML. Reply numbers
        ' start in ResColor1.
        strCss &= "#namae {color:" & htConfig("NameColor") & ";}" & vbNewLine
        strCss += "" + vbNewLine

        strCss &= "#resban {color:" & htConfig("ResColor1") & ";}" & vbNewLine
        strCss += "" + vbNewLine

        strCss += "b {font-weight:700;}" + vbNewLine
        strCss += "" + vbNewLine
        strCss += "dd {margin:10px 10px 10px 10px;}" + vbNewLine
        strCss += "" + vbNewLine
        strCss += "dl {margin:10px 10px 10px 10px;}" + vbNewLine
        strCss += "" + vbNewLine

        strCss &= "a:link, a:visited {color:" & htConfig("LinkColor") & ";}" & vbNewLine
        strCss += "" + vbNewLine
        strCss &= "a:active {color:" & htConfig("LinkColor") & ";}" & vbNewLine
        strCss += "" + vbNewLine
        strCss &= "a:hover {color:" & htConfig("LinkColor") & ";}" & vbNewLine
        strCss += "" + vbNewLine
        strCss += "</style>" + vbNewLine

        Return strCss
    End Function

    '右ペイン 参照のポップアップ用Javascript読込
    'Return
    '  ポップアップ用のJavascriptのコード
    '用途：右ペインのJavascript(スレッド)に使われる
    Public Function fncLoadJs()

        Dim strJs As String = ""

        If File.Exists(strDirBase + "\popup.js") Then

            ' popup.js is read as Shift_JIS. When the file is missing, an empty string is
            ' returned.
            Dim srPopup As New StreamReader(strDirBase + "\popup.js", Encoding.GetEncoding("shift_jis"))
            Dim strScriptPopup As String = srPopup.ReadToEnd
            srPopup.Close()

            strJs += "<script type=" + Chr(34) + "text/javascript" + Chr(34) + ">" + vbNewLine
            strJs += "<!--" + vbNewLine
            strJs += strScriptPopup
            strJs += "// -->" + vbNewLine
            strJs += "</script>" + vbNewLine
        End If

        ' The script's literal "#000000" and "#ffffff" are swapped for the letter and popup
        ' colors. The match is case-sensitive, so other spellings of these colors stay as they
        ' are.
        strJs = strJs.Replace("#000000", htConfig("LetterColor")).Replace("#ffffff", htConfig("PopupColor"))

        Return strJs
    End Function

    '右ペイン Javascriptブラウザに渡される空のscript構造を返す
    Public Function fncJs_()

        Dim strJs As String = ""

        Return strJs
    End Function
End Module
