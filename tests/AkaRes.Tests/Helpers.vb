<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers

    'subVarIniFile and subSaveConfig use the ini beside the running exe: here, the test host's
    Friend ReadOnly Property IniPath As String
        Get
            Return Path.ChangeExtension(Application.ExecutablePath, ".ini")
        End Get
    End Property

    Friend Function Config(ByVal strKey As String) As String
        Return CStr(ModuleMain.htConfig(strKey))
    End Function

    Friend Sub WriteSjis(ByVal strPath As String, ByVal strText As String)
        File.WriteAllText(strPath, strText, Encoding.GetEncoding("shift_jis"))
    End Sub

    'Writes a thread as a thread browser leaves it: thread/1234567890.dat and .idx beside the tests;
    'returns the DAT path
    Friend Function WriteThread(ByVal ParamArray strPosts() As String) As String
        Dim strDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "thread")
        Directory.CreateDirectory(strDir)
        Dim strDat As String = Path.Combine(strDir, "1234567890.dat")
        WriteSjis(Path.ChangeExtension(strDat, ".idx"), "テストスレ" & vbLf)
        WriteSjis(strDat, String.Join(vbLf, strPosts) & vbLf)
        Return strDat
    End Function

    Friend Function Ref(ByVal intNum As Integer) As String
        Return "<a href=""../test/read.cgi/news/1234567890/" & intNum & """ target=""_blank"">&gt;&gt;" & intNum & "</a>"
    End Function

    'Clicks the button and closes the message box that the click opens
    Friend Sub ClickPastMessageBox(ByVal btn As Button)
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms
                                     If frm.Modal Then frm.Close() : Exit For
                                 Next
                             End Sub
        tmr.Start()
        btn.PerformClick()
        tmr.Dispose()
    End Sub

    'Starts AkaRes.exe under Mono's trace of WebBrowser.DocumentText and returns what it printed
    'once the given number of pages has been set
    Friend Function RunTraced(ByVal intPages As Integer, ByVal ParamArray strArgs() As String) As String
        Dim psi As New ProcessStartInfo("mono", "--trace=M:System.Windows.Forms.WebBrowser:set_DocumentText AkaRes.exe" &
                                        String.Concat(strArgs.Select(Function(a) " """ & a & """")))
        psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.StandardOutputEncoding = Encoding.UTF8
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim sb As New StringBuilder
        Dim intLeft As Integer = intPages
        Using proc As Process = Process.Start(psi)
            AddHandler proc.OutputDataReceived, Sub(s, e)
                                                    SyncLock sb
                                                        sb.AppendLine(e.Data)
                                                        If e.Data IsNot Nothing AndAlso e.Data.Contains("LEAVE: (wrapper remoting-invoke-with-check) System.Windows.Forms.WebBrowser:set_DocumentText") Then intLeft -= 1
                                                    End SyncLock
                                                End Sub
            proc.BeginOutputReadLine()
            Dim dtEnd As Date = Date.Now.AddSeconds(60)
            Do While intLeft > 0 And Date.Now < dtEnd And Not proc.HasExited
                Threading.Thread.Sleep(100)
            Loop
            If Not proc.HasExited Then proc.Kill()
        End Using
        SyncLock sb
            Return sb.ToString
        End SyncLock
    End Function

End Module

'Starts each test on the default settings with no ini, and removes the ini it leaves
Public MustInherit Class IniTestBase
    Implements IDisposable

    Public Sub New()
        File.Delete(IniPath)
        ModuleMain.subVarDefault()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(IniPath)
    End Sub

End Class
