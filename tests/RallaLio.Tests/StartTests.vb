''' <summary>
''' Checks what the main window does at start and while in use. It opens one tab per note file,
''' named and ordered by file names such as 000标签1.hrtf, or a single empty 标签1 tab with its own file
''' when there are none. Typing saves each tab to its own file within 1.6 seconds. Settings are read
''' from a Setup.ini whose section and key names differ in case, and new values are appended after
''' the lines already there. Switching tabs puts the focus in the editor of the tab switched to.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LoadsOneTabPerNoteOrAFirstEmptyTab()
        Run(Sub()
                Dim main = Start("标签1", "first note", "Work", "second note")
                Assert.Equal({"标签1", "Work"}, TabTitles(main))
                Assert.Equal("first note", TextOf(main.rRichTextBox(0)))
                Assert.Equal("second note", TextOf(main.rRichTextBox(1)))

                main = Start()
                Assert.Equal("标签1", main.TabControl1.TabPages(0).Text)
                Assert.Equal(1, main.TabControl1.TabCount)
                Assert.Equal({"000标签1.hrtf"}, NoteFiles())
            End Sub)
    End Sub

    <Fact>
    Public Sub TypingSavesEachTabToItsOwnFileWhileTheTimerRuns()
        Run(Sub()
                Dim main = Start("标签1", "one", "Work", "two")
                main.rRichTextBox(0).SelectedText = "more "
                main.TabControl1.SelectedIndex = 1
                main.rRichTextBox(1).SelectedText = "again "
                Wait(1600)
                Assert.True(main.Visible)
                Assert.Equal({"000标签1.hrtf", "001Work.hrtf"}, NoteFiles())
                Assert.Equal("more one", Note("000标签1.hrtf"))
                Assert.Equal("again two", Note("001Work.hrtf"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBackThroughSetupIni()
        Run(Sub()
                Prepare("标签1", "")
                File.WriteAllText(SetupIni, "; kept" & vbCrLf & "[Other]" & vbCrLf & "Key=Value" & vbCrLf & "[zalratec]" & vbCrLf & "alpha=0.5" & vbCrLf)
                Dim main = Show()
                Assert.Equal(0.5, main.Opacity, 2)
                Assert.False(main.TopMost)
                Assert.True(main.TMenu_url.Checked)

                main.ToolStripButton10.PerformClick()
                main.TMenu_url.PerformClick()
                main.TMenu_translate.PerformClick()
                main = Show()
                Assert.True(main.TopMost)
                Assert.True(main.ToolStripButton10.Checked)
                Assert.False(main.TMenu_url.Checked)
                Assert.False(main.rRichTextBox(0).DetectUrls)
                Assert.False(main.TMenu_translate.Checked)
                Assert.Equal({"; kept", "[Other]", "Key=Value", "[zalratec]", "alpha=0.5", "TopMost=1", "konwUrl=0", "Translate=0"}, File.ReadAllLines(SetupIni))
            End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTabsFocusesThatTabsEditor()
        Run(Sub()
                Dim main = Start("标签1", "one", "Work", "two")
                main.Activate()
                Wait(200)
                main.TabControl1.SelectedIndex = 1
                Wait(200)
                Assert.True(main.rRichTextBox(1).Focused)
            End Sub)
    End Sub

End Class
