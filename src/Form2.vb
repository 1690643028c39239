''' <summary>
''' Runs find and replace over the RichTextBox on Form1's selected tab. BtFind_Click picks the
''' direction and comparison mode and stores the match offset in k. Find or Find2 then turn k into a
''' selection and move the shared cursor i, which persists between clicks so each click continues
''' from the last match. Replace and Replace All reuse the find path and replace only a selection
''' that equals the search term. The two text-change handlers enable or disable the buttons from the
''' contents of the two text boxes.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' 1-based position where the next forward search starts, or the end of the backward search
    ''' window; it is kept across clicks and shared by both directions.
    ''' </summary>
    Dim i As Object = 1
    ''' <summary>
    ''' Offset of the last match as returned by InStr, 0 when none; BtFind_Click sets it before Find
    ''' or Find2 read it.
    ''' </summary>
    Dim k As Integer

    Private Sub TxtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFind.TextChanged
        ' Because of Trim, a term made only of spaces counts as empty.
        If Trim(TxtFind.Text) = "" Then
            BtFind.Enabled = False
            BtReplace.Enabled = False
            BtReplaceAll.Enabled = False
        Else
            BtFind.Enabled = True
            BtReplace.Enabled = True
            BtReplaceAll.Enabled = True
        End If
    End Sub

    Sub Find()
        ' i + k is one past the match's 1-based start, so the next search begins one character
        ' later; e.g. text "abcabc", term "bc", i=1: k=2, i=3, and the selection starts at 0-based
        ' 1.
        i = i + k
        If k = 0 Then
            MsgBox("已完成对文档的搜索,未找到搜索项!", MsgBoxStyle.Exclamation, "查找替换")
            ' Wrapping to 1 makes the next click search again from the top.
            i = 1
        Else : Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectionStart = i - 2
            Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectionLength = Len(TxtFind.Text)
            Form1.Focus()
        End If
    End Sub

    Sub Find2()
        ' k counts back from i in the reversed prefix, so i - k is the 1-based position of the
        ' match's last character; e.g. "abcabc", "bc", i=6: k=1, i=5, and the selection starts at
        ' 5-2+1=4.
        i = i - k
        If k = 0 Then
            MsgBox("已完成对文档的搜索,未找到搜索项!", MsgBoxStyle.Exclamation, "查找替换")
            ' Wrapping to the text length makes the next backward click scan the whole document.
            i = Len(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).Text)
        Else : Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectionStart = i - Len(TxtFind.Text) + 1
            Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectionLength = Len(TxtFind.Text)
            Form1.Focus()
        End If
    End Sub
    Private Sub BtFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtFind.Click
        Dim reversed As String

        ' A backward find that ends at the start of the text leaves i at 0, and Mid starts at 1.
        If RadioButton2.Checked = True And i = 0 Then i = 1

        ' A checked CheckBox1 compares case-sensitively with Binary, otherwise Text ignores case;
        ' a checked RadioButton2 searches forward.
        If CheckBox1.Checked = True Then
            Select Case RadioButton2.Checked
                Case True
                    k = InStr((Mid(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).Text, i)), TxtFind.Text, CompareMethod.Binary)
                    Find()
                Case Else
                    ' Reversing both the prefix up to i and the term turns a backward search into
                    ' a forward InStr.
                    reversed = StrReverse(Microsoft.VisualBasic.Left(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).Text, i))
                    k = InStr(reversed, StrReverse(TxtFind.Text), CompareMethod.Binary)
                    Find2()
            End Select
        Else
            Select Case RadioButton2.Checked
                Case True
                    k = InStr((Mid(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).Text, i)), TxtFind.Text, CompareMethod.Text)
                    Find()
                Case Else
                    reversed = StrReverse(Microsoft.VisualBasic.Left(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).Text, i))
                    k = InStr(reversed, StrReverse(TxtFind.Text), CompareMethod.Text)
                    Find2()
            End Select
        End If
    End Sub

    Private Sub BtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        Me.Close()
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = Form1.Icon
        ' Centers this dialog over Form1.
        Me.Left = Form1.Left + Form1.Width / 2 - Me.Width / 2
        Me.Top = Form1.Top + Form1.Height / 2 - Me.Height / 2
    End Sub

    Private Sub BtReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReplace.Click
        If Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectionLength > 0 Then
            If CheckBox1.Checked = True Then
                ' A selection that is the search term, as Find selects it, is replaced in place, so
                ' the rest of the document keeps its text and formatting. Then the next match is
                ' selected.
                If StrComp(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectedText, TxtFind.Text, CompareMethod.Binary) = 0 Then Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectedText = TxtReplace.Text
            Else
                If StrComp(Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectedText, TxtFind.Text, CompareMethod.Text) = 0 Then Form1.rRichTextBox(Form1.TabControl1.SelectedIndex).SelectedText = TxtReplace.Text
            End If
        End If
        ' Find runs even when nothing was replaced, so a click without a matching selection just
        ' moves to the next match.
        BtFind_Click(sender, e)
    End Sub

    Private Sub BtReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReplaceAll.Click
        ' A nonzero selection that is the search term afterwards means a match exists, whether
        ' Find selected it or it was selected before; an empty term selects nothing. Then every
        ' occurrence is selected and replaced in place, so the document keeps its formatting.
        BtFind_Click(sender, e)
        Dim box As RichTextBox = Form1.rRichTextBox(Form1.TabControl1.SelectedIndex)
        Dim word As String = box.SelectedText
        Dim method As CompareMethod = CompareMethod.Text
        If CheckBox1.Checked = True Then method = CompareMethod.Binary
        If box.SelectionLength > 0 And StrComp(word, TxtFind.Text, method) = 0 Then
            Dim at As Integer = InStr(box.Text, word, method)
            Do While at > 0
                box.Select(at - 1, Len(word))
                box.SelectedText = TxtReplace.Text
                ' Resuming after the inserted text keeps a replacement that contains the term from
                ' being matched again and looping forever; e.g. "a"→"aa" on "a a" replaces at 1,
                ' then searches from 3 and finds 4.
                at = InStr(at + Len(TxtReplace.Text), box.Text, word, method)
            Loop
        End If
    End Sub

    Private Sub TxtReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtReplace.TextChanged
        ' Replacing the term with itself would change nothing, so both replace buttons are
        ' disabled.
        If TxtReplace.Text = TxtFind.Text Then
            BtReplace.Enabled = False
            BtReplaceAll.Enabled = False
        Else
            BtReplace.Enabled = True
            BtReplaceAll.Enabled = True
        End If
    End Sub
End Class
