Partial Public Class Dialog1

    Public Sub New()
        InitializeComponent()
        AddHandler OK_Button.Click, AddressOf OK_Button_Click
    End Sub

    Private Sub saveHrtf()
        Dim fileName As String

        ' Pads the index to three digits, e.g. tab 7 named "Notes" saves as "007Notes.hrtf".
        If Form1.TabControl1.SelectedIndex < 10 Then
            fileName = "00" & Form1.TabControl1.SelectedIndex
        ElseIf Form1.TabControl1.SelectedIndex >= 10 And Form1.TabControl1.SelectedIndex < 100 Then
            fileName = "0" & Form1.TabControl1.SelectedIndex
        Else
            fileName = Form1.TabControl1.SelectedIndex.ToString
        End If
        Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SaveFile(System.Windows.Forms.Application.StartupPath + "\Data\" + fileName + Form1.TabControl1.TabPages(Form1.TabControl1.SelectedIndex).Text + ".hrtf", RichTextBoxStreamType.RichText)

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim fileName As String
        ' The title picks the mode: the designer title means a new tab, and any other title means
        ' renaming the selected tab.
        If Me.Text = "新建标签" Then
            ' With 3 tabs this suggests "标签4".
            TextBox1.Text = "标签" + (Form1.TabControl1.TabCount + 1).ToString
        Else
            TextBox1.Text = Form1.TabControl1.SelectedTab.Text
            If Form1.TabControl1.SelectedIndex < 10 Then
                fileName = "00" & Form1.TabControl1.SelectedIndex
            ElseIf Form1.TabControl1.SelectedIndex >= 10 And Form1.TabControl1.SelectedIndex < 100 Then
                fileName = "0" & Form1.TabControl1.SelectedIndex
            Else
                fileName = Form1.TabControl1.SelectedIndex.ToString
            End If
            ' The old file is deleted on load, before OK or Cancel, and its name must follow
            ' saveHrtf's index-padded pattern.
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + "\Data\" + fileName + Form1.TabControl1.SelectedTab.Text + ".hrtf") Then
                System.IO.File.Delete(System.Windows.Forms.Application.StartupPath + "\Data\" + fileName + Form1.TabControl1.SelectedTab.Text + ".hrtf")
            End If
        End If
        TextBox1.SelectAll()
    End Sub

End Class
