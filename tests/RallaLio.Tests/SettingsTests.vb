Imports System.Net
Imports System.Net.Sockets

Public Class SettingsTests

    ''' <summary>
    ''' The link toggle changes DetectUrls only on the selected tab's editor, so tab 0 keeps it on.
    ''' </summary>
    <Fact>
    Public Sub LinkTogglesApplyToTheSelectedNoteAndAreSaved()
        Run(Sub()
                Dim main = Start("标签1", "", "Work", "")
                main.TabControl1.SelectedIndex = 1
                main.TMenu_url.PerformClick()
                Assert.False(main.TMenu_url.Checked)
                Assert.False(main.rRichTextBox(1).DetectUrls)
                Assert.True(main.rRichTextBox(0).DetectUrls)
                main.TMenu_translate.PerformClick()
                Assert.False(main.TMenu_translate.Checked)
                ' The file holds just the section and the two keys, in the order they were first
                ' written. Switching back rewrites their values in place, as the next check shows.
                Assert.Equal({"[ZalraTec]", "konwUrl=0", "Translate=0"}, File.ReadAllLines(SetupIni))
                main.TMenu_url.PerformClick()
                main.TMenu_translate.PerformClick()
                Assert.True(main.rRichTextBox(1).DetectUrls)
                Assert.Equal({"[ZalraTec]", "konwUrl=1", "Translate=1"}, File.ReadAllLines(SetupIni))
            End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopTogglesWithItsTick()
        Run(Sub()
                Dim main = Start("标签1", "")
                main.ToolStripButton10.PerformClick()
                Assert.True(main.TopMost)
                Assert.True(main.ToolStripButton10.Checked)
                main.ToolStripButton10.PerformClick()
                Assert.False(main.TopMost)
                Assert.False(main.ToolStripButton10.Checked)
                ' Turning the option off still leaves its key in the file, set to 0.
                Assert.Equal({"[ZalraTec]", "TopMost=0"}, File.ReadAllLines(SetupIni))
            End Sub)
    End Sub

    <Fact>
    Public Sub EachTransparencyLevelSetsTheOpacityAndTicksOnlyItsItem()
        Run(Sub()
                Prepare("标签1", "")
                File.WriteAllText(SetupIni, "[ZalraTec]" & vbCrLf & "Alpha=0.3" & vbCrLf)
                Dim main = Show()
                ' The items are listed from level 0 to level 9, so item i sets an opacity of 1 −
                ' i/10. Alpha=0.3 is level 7, which is ToolStripMenuItem40.
                Dim levels = {main.ToolStripMenuItem43, main.ToolStripMenuItem34, main.ToolStripMenuItem35, main.ToolStripMenuItem36, main.ToolStripMenuItem37,
                              main.ToolStripMenuItem38, main.ToolStripMenuItem39, main.ToolStripMenuItem40, main.ToolStripMenuItem41, main.ToolStripMenuItem42}
                Assert.Equal({main.ToolStripMenuItem40}, levels.Where(Function(item) item.Checked))
                For level As Integer = 0 To 9
                    levels(level).PerformClick()
                    ' Opacity is a Double, so it is compared to two decimal places.
                    Assert.Equal(1 - level / 10, main.Opacity, 2)
                    Assert.Equal({levels(level)}, levels.Where(Function(item) item.Checked))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Run(Sub()
                Dim main = Start("标签1", "")
                Answer(DialogResult.OK)
                main.TMenu_about.PerformClick()
                Assert.Equal("华联多页面记事本 1.0" & vbCrLf & vbCrLf & "更新于 2010年11月5日", LastMessage)
            End Sub)
    End Sub

    <Fact>
    Public Sub MinimisingHidesToTheTrayAndAClickOnTheIconRestores()
        Run(Sub()
                Dim main = Start("Alpha", "one", "Beta", "two")
                main.WindowState = FormWindowState.Minimized
                Wait(300)
                Assert.False(main.Visible)
                Assert.True(main.NotifyIcon1.Visible)
                Assert.Equal("系统运行时间", main.NotifyIcon1.BalloonTipTitle)
                ' The balloon gives the computer's uptime in whole hours and minutes.
                Assert.Matches("^您的计算机已运行:\d+小时\d+分钟$", main.NotifyIcon1.BalloonTipText)

                Raise(main.NotifyIcon1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Wait(300)
                Assert.True(main.Visible)
                Assert.Equal(FormWindowState.Normal, main.WindowState)
                Assert.False(main.NotifyIcon1.Visible)
                ' Under Mono the round trip recreates the window, which raises Load again.
                Assert.Equal({"Alpha", "Beta"}, TabTitles(main))
                main.TabControl1.SelectedIndex = 0
                ' The editor is taken from the page's own controls, so the typing goes to the
                ' control that is shown after Load has run again.
                Dim shown = DirectCast(main.TabControl1.SelectedTab.Controls(0), RichTextBox)
                shown.Select(0, 0)
                shown.SelectedText = "more "
                ' Typing after the restore must still save each tab to its own file.
                Assert.Equal("more one", Note("000Alpha.hrtf"))
                Assert.Equal("two", Note("001Beta.hrtf"))
            End Sub)
    End Sub

    <Fact>
    Public Sub TechnicalSupportAsksTheSystemToOpenItsPage()
        Run(Sub()
                Dim main = Start("标签1", "")
                ' Mono 6.8 on Linux can't open a web address (Win32Exception), so that is what is seen.
                Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.TMenu_support.PerformClick())
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesThePageTitleWithThisVersion()
        ' Binding to port 0 gets a free port, and stopping leaves nothing listening there. The
        ' proxy below points at that port, so the first check can't connect and reports the
        ' network as down.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim page = Path.GetTempFileName()
        Dim script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "update_site.py")
        Dim site As Process = Nothing
        ' With the default proxy on that port, the program's web request goes to the local script
        ' whatever address it asks for.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Try
            Run(Sub()
                    Dim main = Start("标签1", "")
                    Answer(DialogResult.OK)
                    main.TMenu_update.PerformClick()
                    Assert.Equal("您的网络已断开,无法检查更新!", LastMessage)

                    ' A title with version 1.0 matches this version, so the check reports it is up
                    ' to date.
                    File.WriteAllText(page, "<html><head><title>华联多页面记事本1.0_sample个人空间</title></head></html>")
                    site = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", script, page, port)) With {.UseShellExecute = False})
                    ' This wait gives the script time to start listening before the request.
                    Threading.Thread.Sleep(1500)
                    Answer(DialogResult.OK)
                    main.TMenu_update.PerformClick()
                    Assert.Equal("暂未更新,已是最新版本,感谢您的支持!", LastMessage)

                    ' A page without the version's end marker can't be checked.
                    File.WriteAllText(page, "<html><head><title>Not Found</title></head></html>")
                    Answer(DialogResult.OK)
                    main.TMenu_update.PerformClick()
                    Assert.Equal("您的网络已断开,无法检查更新!", LastMessage)

                    ' A title with version 2.0 is newer, so the update message comes up.
                    File.WriteAllText(page, "<html><head><title>华联多页面记事本2.0_sample个人空间</title></head></html>")
                    Answer(DialogResult.OK)
                    ' After the message the handler asks the system to open the page, which Mono 6.8 can't.
                    Assert.Throws(Of ComponentModel.Win32Exception)(Sub() main.TMenu_update.PerformClick())
                    Assert.Equal("检测到更新版本,前去下载吧!", LastMessage)
                End Sub)
        Finally
            ' The proxy is cleared and the script ended even if an assertion failed, so later
            ' tests do not go through it.
            WebRequest.DefaultWebProxy = Nothing
            If site IsNot Nothing Then site.Kill()
            File.Delete(page)
        End Try
    End Sub

End Class
