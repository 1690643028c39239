Imports System.Drawing

Public Class EditTests

    ''' <summary>
    ''' Closing the menu before showing it again makes every call open it anew, so the enabling of
    ''' its items is worked out from the clipboard and selection of that moment, which the
    ''' assertions after each Choose read.
    ''' </summary>
    Private Shared Sub OpenEditMenu(ByVal main As Global.RallaLio.Form1)
        main.ContextMenuStrip1.Close()
        ' The menu opens over the editor of the selected tab at (5, 5), and the 50 ms wait lets
        ' the opening finish before any item is read or clicked.
        main.ContextMenuStrip1.Show(main.rRichTextBox(main.TabControl1.SelectedIndex), New Point(5, 5))
        Wait(50)
    End Sub

    ''' <summary>Opens the edit menu on the note and clicks the item, as a right-click and a click do.</summary>
    Private Shared Sub Choose(ByVal main As Global.RallaLio.Form1, ByVal item As ToolStripItem)
        OpenEditMenu(main)
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' One note is taken through the whole edit menu. With no text and an empty clipboard every
    ''' item starts disabled, and each later step goes through Choose so the enabling is worked out
    ''' again before the click.
    ''' </summary>
    <Fact>
    Public Sub EditMenuEnablesItsItemsAndDoesTheirWork()
        Run(Sub()
                Dim main = Start()
                Dim box = main.rRichTextBox(0)
                ' Without this, text left on the clipboard by an earlier run would enable Paste
                ' and fail the first assertion.
                Clipboard.Clear()
                OpenEditMenu(main)
                Assert.False(main.MenuPaste.Enabled)
                Assert.False(main.MenuCut.Enabled)
                Assert.False(main.MenuCopy.Enabled)
                Assert.False(main.MenuSelectAll.Enabled)
                Assert.False(main.MenuDel.Enabled)

                box.AppendText("hello world")
                ' Characters 0 to 4 are "hello", so Copy puts "hello" on the clipboard.
                box.Select(0, 5)
                Choose(main, main.MenuCopy)
                ' The menu was opened inside Choose while the note held text and a selection, so
                ' Copy and Select All are on.
                Assert.True(main.MenuCopy.Enabled)
                Assert.True(main.MenuSelectAll.Enabled)
                ' The caret goes to the end with nothing selected, so the paste appends "hello"
                ' rather than replacing the selection, giving "hello worldhello".
                box.Select(box.TextLength, 0)
                Choose(main, main.MenuPaste)
                Assert.True(main.MenuPaste.Enabled)
                ' Trailing line feeds are ignored, so only the characters typed and pasted are
                ' compared.
                Assert.Equal("hello worldhello", box.Text.TrimEnd(ChrW(10)))

                Choose(main, main.MenuTime)
                Assert.StartsWith("hello worldhello", box.Text)
                ' CStr of a date at midnight gives the culture's short date with no time, so the
                ' check follows the machine's date format.
                Assert.Contains(CStr(Today), box.Text)
                Choose(main, main.MenuSelectAll)
                Assert.Equal(box.TextLength, box.SelectionLength)
                ' Cutting characters 0 to 4 removes "hello", which leaves " worldhello" followed
                ' by the inserted time.
                box.Select(0, 5)
                Choose(main, main.MenuCut)
                Assert.StartsWith(" worldhello", box.Text)
                Choose(main, main.MenuUndo)
                ' Mono's own undo of a cut puts back all but its last character.
                Assert.StartsWith("hell", box.Text)
                Choose(main, main.MenuDel)
                Assert.Equal("", box.Text)
                ' The menu is closed so it does not stay open after the test.
                main.ContextMenuStrip1.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' "Abc abc abc" has matches at 0, 4 and 8, each three long. Find walks them forward and
    ''' backward, with and without matching case, and Replace and Replace All then work on the same
    ''' note.
    ''' </summary>
    <Fact>
    Public Sub FindAndReplaceWalkTheNoteBothWays()
        Run(Sub()
                Dim main = Start()
                Dim box = main.rRichTextBox(0)
                box.Text = "Abc abc abc"
                ' ToolStripButton8 opens the find window, which the test then drives through the
                ' default Form2 instance.
                main.ToolStripButton8.PerformClick()
                Dim find = Global.RallaLio.My.MyProject.Forms.Form2
                find.TxtFind.Text = "abc"
                ' Case is not yet matched, so "Abc" at 0 counts as the first match.
                find.BtFind.PerformClick()
                Assert.Equal(0, box.SelectionStart)
                ' The next forward search starts after the selected match and stops at the word at
                ' 4.
                find.BtFind.PerformClick()
                Assert.Equal(4, box.SelectionStart)
                Assert.Equal(3, box.SelectionLength)
                ' RadioButton1 searches backward, so from the match at 4 it goes back to 0.
                find.RadioButton1.Checked = True
                find.BtFind.PerformClick()
                Assert.Equal(0, box.SelectionStart)

                ' CheckBox1 turns on case matching. Going backward from 0 there is no earlier
                ' "abc", so the not-found message comes up, and Answer comes first because this
                ' click shows a message.
                find.CheckBox1.Checked = True
                Answer(DialogResult.OK)
                find.BtFind.PerformClick()
                Assert.Equal("已完成对文档的搜索,未找到搜索项!", LastMessage)
                ' After the message the next backward search starts again from the end and finds
                ' the last "abc" at 8.
                find.BtFind.PerformClick()
                Assert.Equal(8, box.SelectionStart)
                ' Going forward from 8 there is no later match, so a message comes first. The next
                ' search starts again from the front and skips "Abc" at 0 because case now
                ' matters, which leaves 4.
                find.RadioButton2.Checked = True
                Answer(DialogResult.OK)
                find.BtFind.PerformClick()
                Assert.NotNull(LastMessage)
                find.BtFind.PerformClick()
                Assert.Equal(4, box.SelectionStart)

                find.TxtReplace.Text = "xyz"
                ' Replace swaps the selected match at 4 for "xyz" and goes on to the next match at
                ' 8.
                find.BtReplace.PerformClick()
                Assert.Equal("Abc xyz abc", box.Text)
                Assert.Equal(8, box.SelectionStart)
                find.TxtReplace.Text = "Q"
                Answer(DialogResult.OK)
                ' With case matching still on, Replace All changes only the lower-case "abc" at 8
                ' and leaves "Abc" as it is.
                find.BtReplaceAll.PerformClick()
                Assert.Equal("Abc xyz Q", box.Text)
                find.BtCancel.PerformClick()

                ' Replace takes the match that Find selected, both replaces leave other text and its
                ' bold as they were, and a selection that is not the term is never replaced.
                box.Text = "abc abc abc end"
                ' Characters 12 to 14 are "end", and ToolStripButton4 makes them bold.
                box.Select(12, 3)
                main.ToolStripButton4.PerformClick()
                main.ToolStripButton8.PerformClick()
                find = Global.RallaLio.My.MyProject.Forms.Form2
                find.TxtFind.Text = "abc"
                find.TxtReplace.Text = "X"
                ' The two finds select the match at 0 and then the one at 4, so Replace changes
                ' the second word only.
                find.BtFind.PerformClick()
                find.BtFind.PerformClick()
                find.BtReplace.PerformClick()
                Assert.Equal("abc X abc end", box.Text)
                find.TxtFind.Text = "zzz"
                ' With "zzz" as the term and the first "abc" selected, neither button may change
                ' the note. Each shows a message, so Answer comes before every click.
                For Each button In {find.BtReplace, find.BtReplaceAll}
                    box.Select(0, 3)
                    Answer(DialogResult.OK)
                    button.PerformClick()
                    Assert.Equal("abc X abc end", box.Text)
                Next
                find.TxtFind.Text = "abc"
                find.BtReplaceAll.PerformClick()
                Assert.Equal("X X X end", box.Text)
                ' Replace All shortened each "abc" to "X", so "end" moved from 12 to 6, and a
                ' selection from 7 lies inside it. Its bold must have lasted through the
                ' replacements.
                box.Select(7, 3)
                Assert.True(box.SelectionFont.Bold)

                ' A forward find right after a backward one has found a one-character term at the start.
                find.TxtFind.Text = "X"
                find.RadioButton1.Checked = True
                find.BtFind.PerformClick()
                Assert.Equal(0, box.SelectionStart)
                find.RadioButton2.Checked = True
                find.BtFind.PerformClick()
                Assert.Equal(0, box.SelectionStart)

                ' With the find field empty and a replacement typed, Replace All leaves the note alone.
                find.TxtFind.Text = ""
                find.TxtReplace.Text = "x"
                find.BtReplaceAll.PerformClick()
                Assert.Equal("X X X end", box.Text)
                find.BtCancel.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' "plain" (characters 0 to 4) gets the three style buttons. The test checks that a second
    ''' press clears only its own style, and that the toolbar follows the selection as it moves
    ''' between styled and plain text.
    ''' </summary>
    <Fact>
    Public Sub StyleButtonsToggleOneStyleAndFollowTheSelection()
        Run(Sub()
                Dim main = Start()
                Dim box = main.rRichTextBox(0)
                box.Text = "plain text"
                box.Select(0, 5)
                ' Buttons 4, 5 and 6 are bold, italic and underline, as the combined style
                ' asserted below shows.
                main.ToolStripButton4.PerformClick()
                main.ToolStripButton5.PerformClick()
                main.ToolStripButton6.PerformClick()
                Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, box.SelectionFont.Style)
                ' A second press of the italic button removes italic alone, leaves bold and
                ' underline, and unticks the button.
                main.ToolStripButton5.PerformClick()
                Assert.Equal(FontStyle.Bold Or FontStyle.Underline, box.SelectionFont.Style)
                Assert.False(main.ToolStripButton5.Checked)

                main.ToolStripComboBox1.Text = FontFamily.GenericMonospace.Name
                main.ToolStripComboBox2.Text = "14"
                ' Setting the two boxes' text is not enough. The test raises the size box's
                ' OnDropDownClosed before it reads the font back.
                Raise(main.ToolStripComboBox2, "OnDropDownClosed", EventArgs.Empty)
                Assert.Equal(FontFamily.GenericMonospace.Name, box.SelectionFont.Name)
                Assert.Equal(14, box.SelectionFont.Size)

                ' Characters 7 and 8 are in "text", which is neither bold nor monospace, so the
                ' bold tick and the font name box change to match it.
                box.Select(7, 2)
                Assert.False(main.ToolStripButton4.Checked)
                Assert.NotEqual(FontFamily.GenericMonospace.Name, main.ToolStripComboBox1.Text)
                ' Back inside "plain", both boxes show that part's monospace family and 14 pt
                ' again.
                box.Select(1, 2)
                Assert.Equal(FontFamily.GenericMonospace.Name, main.ToolStripComboBox1.Text)
                Assert.Equal("14", main.ToolStripComboBox2.Text)

                ' A size that the list lacks, as in a note saved in 10.5 pt, stays when part of it is selected.
                box.Select(0, 5)
                ' Only the size changes to 10.5 pt; the family is kept.
                box.SelectionFont = New Font(box.SelectionFont.FontFamily, 10.5F)
                ' Moving the selection away and back runs the code that follows the selection
                ' twice, and the odd size must still be unchanged afterwards.
                box.Select(7, 2)
                box.Select(1, 2)
                Assert.Equal(10.5F, box.SelectionFont.Size)
            End Sub)
    End Sub

    ''' <summary>Presses and releases the left button on the note, as a click or a double-click does.</summary>
    Private Shared Sub Click(ByVal box As RichTextBox, ByVal clicks As Integer, ByVal at As Point)
        ' The press lands 3 pixels right of and below the point given, which for a point from
        ' GetPositionFromCharIndex is inside that character rather than on its top-left corner.
        For Each press In {"OnMouseDown", "OnMouseUp"}
            Raise(box, press, New MouseEventArgs(MouseButtons.Left, clicks, at.X + 3, at.Y + 3, 0))
        Next
    End Sub

    ''' <summary>
    ''' The note is written to the data folder before the window is shown, so it is loaded at start
    ''' rather than typed in.
    ''' </summary>
    <Fact>
    Public Sub StyleButtonsStillWorkAfterClicksInANoteLoadedAtStart()
        Run(Sub()
                Prepare()
                ' As the program saves "abc", Enter, "defgh" typed into a new note.
                File.WriteAllText(Path.Combine(DataDir, "000标签1.hrtf"), "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil DejaVu Sans;}}\pard\f0\fs16 a\fs18 bc\par defgh\par}")
                Dim main = Show()
                Dim box = main.rRichTextBox(0)
                ' An x of 200 is taken as past the end of these short lines, and each y comes from
                ' the first character of the line.
                Dim endOfLine1 = New Point(200, box.GetPositionFromCharIndex(0).Y), endOfLine2 = New Point(200, box.GetPositionFromCharIndex(4).Y)
                For Each place In {endOfLine1, endOfLine2, endOfLine1}
                    Click(box, 1, place)
                Next
                ' A single click and then a double click on "b" select the word "abc" before Bold
                ' is pressed.
                Click(box, 1, box.GetPositionFromCharIndex(1))
                Click(box, 2, box.GetPositionFromCharIndex(1))
                main.ToolStripButton4.PerformClick()
                ' Under Mono a change of format alone raises no TextChanged, so a keystroke saves it.
                box.Select(box.TextLength, 0)
                box.SelectedText = "!"
                ' The saved file is read into a box of its own, so the check sees what was written
                ' to disk and not the editor's state.
                Using saved As New RichTextBox
                    saved.LoadFile(Path.Combine(DataDir, "000标签1.hrtf"))
                    saved.Select(0, 3)
                    Assert.True(saved.SelectionFont.Bold)
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' Buttons 13, 14 and 15 set left, centre and right alignment. Each press must tick its own
    ''' button and untick the others.
    ''' </summary>
    <Fact>
    Public Sub AlignmentButtonsAlignTheSelectionAndTickOnlyTheirOwn()
        Run(Sub()
                Dim main = Start()
                Dim box = main.rRichTextBox(0)
                box.SelectAll()
                main.ToolStripButton14.PerformClick()
                Assert.Equal(HorizontalAlignment.Center, box.SelectionAlignment)
                Assert.True(main.ToolStripButton14.Checked)
                main.ToolStripButton15.PerformClick()
                Assert.Equal(HorizontalAlignment.Right, box.SelectionAlignment)
                Assert.False(main.ToolStripButton14.Checked)
                Assert.True(main.ToolStripButton15.Checked)
                main.ToolStripButton13.PerformClick()
                Assert.Equal(HorizontalAlignment.Left, box.SelectionAlignment)
                Assert.False(main.ToolStripButton15.Checked)
            End Sub)
    End Sub

    ''' <summary>
    ''' Colours are compared by ToArgb because Color equality also compares names, so Color.Red
    ''' would not equal the same value made with FromArgb.
    ''' </summary>
    <Fact>
    Public Sub TextAndBackgroundColoursComeFromPresetsOrTheColourDialog()
        Run(Sub()
                Dim main = Start("标签1", "colour", "Work", "")
                Dim box = main.rRichTextBox(0)
                box.SelectAll()
                ' ToolStripMenuItem15 is a preset that gives red text.
                main.ToolStripMenuItem15.PerformClick()
                Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
                ' AnswerDialog is set up before the click that opens the colour dialog, with the
                ' colour the dialog is to return.
                AnswerDialog(Of ColorDialog)(Sub(d) d.Color = Color.FromArgb(10, 20, 30))
                main.TMenu_moreFontColor.PerformClick()
                Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), box.SelectionColor.ToArgb())

                ' The background items act on the selected tab's editor, so tab 1 gets the preset
                ' and then the dialog colour, while tab 0 stays white.
                main.TabControl1.SelectedIndex = 1
                main.ToolStripMenuItem24.PerformClick()
                Assert.Equal(Color.FromArgb(255, 224, 192).ToArgb(), main.rRichTextBox(1).BackColor.ToArgb())
                AnswerDialog(Of ColorDialog)(Sub(d) d.Color = Color.FromArgb(40, 50, 60))
                main.ToolStripMenuItem31.PerformClick()
                Assert.Equal(Color.FromArgb(40, 50, 60).ToArgb(), main.rRichTextBox(1).BackColor.ToArgb())
                Assert.Equal(Color.White.ToArgb(), box.BackColor.ToArgb())
            End Sub)
    End Sub

    ''' <summary>
    ''' In "甲 體育運動 发展", characters 2 to 5 are the traditional word and 7 to 8 the simplified one.
    ''' Each conversion must change only its selection, and an empty selection must change nothing.
    ''' </summary>
    <Fact>
    Public Sub ChineseConversionChangesOnlyTheSelection()
        Run(Sub()
                Dim main = Start()
                Dim box = main.rRichTextBox(0)
                box.Text = "甲 體育運動 发展"
                box.Select(2, 4)
                main.TMenu_tosimple.PerformClick()
                Assert.Equal("甲 体育运动 发展", box.Text)
                box.Select(7, 2)
                main.TMenu_tobig.PerformClick()
                Assert.Equal("甲 体育运动 發展", box.Text)
                box.Select(0, 0)
                main.TMenu_tosimple.PerformClick()
                Assert.Equal("甲 体育运动 發展", box.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' The file name's ending decides the format, so the .rtf file must start with an RTF header
    ''' and the .txt file must hold the bare text.
    ''' </summary>
    <Fact>
    Public Sub SaveAsWritesRtfOrPlainText()
        Run(Sub()
                Dim main = Start("标签1", "saved words")
                Dim target = Path.Combine(Path.GetTempPath(), "RallaLio-save")
                For Each ending In {".rtf", ".txt"}
                    ' Any file from an earlier run is deleted first, so the assertions read what
                    ' this run wrote.
                    File.Delete(target & ending)
                    ' The path goes into the save dialog's fileNameComboBox, reached through
                    ' Field, as if it had been typed into the dialog.
                    AnswerDialog(Of SaveFileDialog)(Sub(d) DirectCast(Field(d, "fileNameComboBox"), ComboBox).Text = target & ending)
                    main.ToolStripButton2.PerformClick()
                Next
                Assert.StartsWith("{\rtf", File.ReadAllText(target & ".rtf"))
                ' TrimEnd drops the line end the plain-text save may add.
                Assert.Equal("saved words", File.ReadAllText(target & ".txt").TrimEnd())
                File.Delete(target & ".rtf")
                File.Delete(target & ".txt")
            End Sub)
    End Sub

End Class
