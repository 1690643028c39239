' Shows a dialog that either adds a new tab or renames the selected tab in Form1's TabControl,
' then saves that tab's rich text to a .hrtf file under the Data folder. The mode depends on the
' dialog's Text, so the caller must set the title before Load runs. Load fills TextBox1 with a
' default or current name and, when renaming, records the old file path. OK then builds the new
' page and editor, or deletes the old file and renames the tab, and in both cases calls saveHrtf
' under the new name.
Partial Public Class Dialog1

    ' The renamed tab's file, deleted only when OK is chosen.
    Private oldFile As String

    Public Sub New()
        InitializeComponent()
        AddHandler OK_Button.Click, AddressOf OK_Button_Click
    End Sub

    ''' <summary>
    ''' The file name is the selected index zero-padded to three digits followed by the tab text, so
    ''' index 7 with text "Notes" gives "007Notes.hrtf" and index 42 gives "042Notes.hrtf".
    ''' </summary>
    Private Sub saveHrtf()
        Dim prefix As String

        If Form1.TabControl1.SelectedIndex < 10 Then
            prefix = "00" & Form1.TabControl1.SelectedIndex
        ElseIf Form1.TabControl1.SelectedIndex >= 10 And Form1.TabControl1.SelectedIndex < 100 Then
            prefix = "0" & Form1.TabControl1.SelectedIndex
        Else
            prefix = Form1.TabControl1.SelectedIndex.ToString
        End If
        Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SaveFile(System.Windows.Forms.Application.StartupPath + "\Data\" + prefix + Form1.TabControl1.TabPages(Form1.TabControl1.SelectedIndex).Text + ".hrtf", RichTextBoxStreamType.RichText)

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Text = "新建标签" Then
            ' The new page's editor takes the slot of the same index, set up as getHrtf does.
            Form1.TabControl1.TabPages.Add(TextBox1.Text)
            ' The added page is last, so with three pages after the add, its index is 2.
            Dim index As Integer = Form1.TabControl1.TabCount - 1
            Form1.rRichTextBox(index) = New RichTextBox
            With Form1.rRichTextBox(index)
                .Size = New System.Drawing.Size(646, 455)
                .Location = New System.Drawing.Point(0, 1)
                .Name = TextBox1.Text
                .AcceptsTab = True
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                .ContextMenuStrip = Form1.ContextMenuStrip1
                .EnableAutoDragDrop = True
                .ScrollBars = RichTextBoxScrollBars.Vertical
            End With
            Form1.TabControl1.TabPages(index).Controls.Add(Form1.rRichTextBox(index))
            AddHandler Form1.rRichTextBox(index).SelectionChanged, AddressOf Form1.RichTextBox1_SelectionChanged
            AddHandler Form1.rRichTextBox(index).LinkClicked, AddressOf Form1.RichTextBox1_LinkClicked
            AddHandler Form1.rRichTextBox(index).TextChanged, AddressOf Form1.RichTextBox1_TextChanged
            Form1.TabControl1.SelectedIndex = index
        Else
            ' Runs before saving, so an unchanged name deletes the same path that saveHrtf then
            ' rewrites.
            If System.IO.File.Exists(oldFile) Then System.IO.File.Delete(oldFile)
            Form1.TabControl1.SelectedTab.Text = TextBox1.Text
        End If
        saveHrtf()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim prefix As String
        If Me.Text = "新建标签" Then
            ' The default name counts from the current page count, e.g. three pages yield "标签4".
            TextBox1.Text = "标签" + (Form1.TabControl1.TabCount + 1).ToString
        Else
            TextBox1.Text = Form1.TabControl1.SelectedTab.Text
            If Form1.TabControl1.SelectedIndex < 10 Then
                prefix = "00" & Form1.TabControl1.SelectedIndex
            ElseIf Form1.TabControl1.SelectedIndex >= 10 And Form1.TabControl1.SelectedIndex < 100 Then
                prefix = "0" & Form1.TabControl1.SelectedIndex
            Else
                prefix = Form1.TabControl1.SelectedIndex.ToString
            End If
            ' The old file is deleted on OK, not on load, and its name must follow saveHrtf's
            ' index-padded pattern.
            oldFile = System.Windows.Forms.Application.StartupPath + "\Data\" + prefix + Form1.TabControl1.SelectedTab.Text + ".hrtf"
        End If
        ' Selecting the whole name lets typing replace it directly.
        TextBox1.SelectAll()
    End Sub

End Class
