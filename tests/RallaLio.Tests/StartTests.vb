Public Class StartTests

    <Fact>
    Public Sub LoadsOneTabPerNoteOrAFirstEmptyTab()
        Run(Sub()
                Dim main = Start("标签1", "first note", "Work", "second note")
                Assert.Equal({"标签1", "Work"}, main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
                Assert.Equal("first note", main.rRichTextBox(0).Text)
                Assert.Equal("second note", main.rRichTextBox(1).Text)

                main = Start()
                Assert.Equal("标签1", main.TabControl1.TabPages(0).Text)
                Assert.Equal(1, main.TabControl1.TabCount)
                Assert.Equal({"000标签1.hrtf"}, NoteFiles())
            End Sub)
    End Sub

End Class
