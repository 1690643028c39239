''' <summary>
''' Tests adding, renaming and deleting tabs on the main window, each test running on the UI thread
''' through Run over a freshly prepared Data folder. A timer set by AnswerDialog1 or Answer must be
''' armed before the click that opens a modal dialog, so that the dialog is answered while the click
''' waits. Each test then checks the tab titles and the note files, which are named by a three-digit
''' position, then the title, then ".hrtf".
''' </summary>
Public Class TabTests

    ''' <summary>
    ''' Arms a timer that answers the next visible Dialog1. Before the box is overwritten with name,
    ''' suggested receives the text the dialog opened with.
    ''' </summary>
    Private Shared Sub AnswerDialog1(ByVal name As String, ByVal button As DialogResult, Optional ByVal suggested As Action(Of String) = Nothing)
        WhenOpen(Function(f) TypeOf f Is Global.RallaLio.Dialog1,
                 Sub(f)
                     Dim dialog = DirectCast(f, Global.RallaLio.Dialog1)
                     If suggested IsNot Nothing Then suggested(dialog.TextBox1.Text)
                     dialog.TextBox1.Text = name
                     If button = DialogResult.OK Then dialog.OK_Button.PerformClick() Else dialog.Cancel_Button.PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub NewTabIsAddedSelectedAndSavedUnderItsName()
        Run(Sub()
                Dim main = Start("标签1", "one")
                AnswerDialog1("Plan", DialogResult.OK)
                main.ToolStripButton1.PerformClick()
                Assert.Equal(2, main.TabControl1.TabCount)
                Assert.Equal(1, main.TabControl1.SelectedIndex)
                Assert.Equal("Plan", main.TabControl1.SelectedTab.Text)
                main.rRichTextBox(1).AppendText("typed")
                ' The new tab sits at index 1, so its note is saved as "001" plus its title.
                Assert.Equal("typed", Note("001Plan.hrtf"))

                Dim suggestion As String = Nothing
                AnswerDialog1("", DialogResult.Cancel, Sub(s) suggestion = s)
                main.ToolStripButton1.PerformClick()
                ' With two tabs open, the test expects the dialog to suggest 标签3. Cancelling must
                ' add no tab.
                Assert.Equal("标签3", suggestion)
                Assert.Equal(2, main.TabControl1.TabCount)
            End Sub)
    End Sub

    <Fact>
    Public Sub RenameMovesTheNoteAndCancelKeepsIt()
        Run(Sub()
                Dim main = Start("标签1", "one", "Work", "two")
                main.TabControl1.SelectedIndex = 1
                AnswerDialog1("Ideas", DialogResult.Cancel)
                main.TMenu_ReName.PerformClick()
                ' Cancelling the rename leaves both files as they were.
                Assert.Equal({"000标签1.hrtf", "001Work.hrtf"}, NoteFiles())

                AnswerDialog1("Ideas", DialogResult.OK)
                main.TMenu_ReName.PerformClick()
                Assert.Equal("Ideas", main.TabControl1.SelectedTab.Text)
                Assert.Equal({"000标签1.hrtf", "001Ideas.hrtf"}, NoteFiles())
                Assert.Equal("two", Note("001Ideas.hrtf"))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteKeepsTheOtherNotesRenumberedAndNeverTheLastTab()
        Run(Sub()
                Dim main = Start("A", "one", "B", "two", "C", "three")
                main.TabControl1.SelectedIndex = 1
                Answer(DialogResult.Yes)
                main.TMenu_Del.PerformClick()
                Assert.Equal({"A", "C"}, TabTitles(main))
                ' Deleting the middle tab shifts C's file from 002 to 001, and its text goes with
                ' it.
                Assert.Equal({"000A.hrtf", "001C.hrtf"}, NoteFiles())
                Assert.Equal("three", Note("001C.hrtf"))

                main.TabControl1.SelectedIndex = 1
                Answer(DialogResult.Yes)
                main.TMenu_Del.PerformClick()
                Assert.Equal(1, main.TabControl1.TabCount)
                Assert.Equal({"000A.hrtf"}, NoteFiles())
                Assert.Equal("one", Note("000A.hrtf"))

                ' Only one tab is left, so a message box is expected instead of a deletion. Its
                ' text is kept in LastMessage.
                Answer(DialogResult.OK)
                main.TMenu_Del.PerformClick()
                Assert.StartsWith("无法删除", LastMessage)
                Assert.Equal({"000A.hrtf"}, NoteFiles())
            End Sub)
    End Sub

End Class
