' Runs a multi-page note editor in which each tab holds a RichTextBox, stored in the rRichTextBox
' array at the same index as its tab page. At load, getHrtf turns each NNNtitle.hrtf file in the
' Data folder into a tab. Window place, opacity, top-most flag, background colour and link options
' come from Setup.ini through the GetINI and WriteINI wrappers around the Win32 profile-string
' calls. Each text change saves the selected page back to its file, and deleting a tab rewrites
' the whole Data folder with renumbered prefixes. Closing the form writes the settings back, and
' nearly all toolbar and menu handlers act on the box of the selected tab.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.Net
Public Class Form1

    ''' <summary>
    ''' Declares the ANSI Win32 call that reads one key from an INI file. The caller passes a
    ''' preallocated string as the buffer, the call writes the value into it, and it returns the
    ''' count of characters copied.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Declares the ANSI Win32 call that writes one key, creating the file and section when they do
    ''' not exist. It returns nonzero on success.
    ''' </summary>
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns the value of a key, or lpDefault when the key or file is missing. Callers assign the
    ''' returned text straight to numeric properties and rely on VB's implicit conversion.
    ''' </summary>
    Public Function GetINI(ByVal Section As String, ByVal KeyName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Dim buffer As String = ""
        ' Pads the buffer to 256 spaces so the API has room to write into it. The value comes back
        ' followed by a null character, and anything longer than the buffer is cut short.
        buffer = LSet(buffer, 256)
        GetPrivateProfileString(Section, KeyName, lpDefault, buffer, Len(buffer), FileName)
        ' Keeps the text before the first null. For example, a stored "670" leaves "670" plus a
        ' null at position 4, so Left takes 4 - 1 = 3 characters and gives "670".
        GetINI = Strings.Left(buffer, InStr(buffer, Chr(0)) - 1)
    End Function

    ''' <summary>
    ''' Passes the API result through, but no caller here reads it. Numeric values such as Width or
    ''' Opacity reach the String parameter as their text form.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal KeyName As String, ByVal Value As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, KeyName, Value, FileName)
    End Function

    ''' <summary>
    ''' Holds 1000 boxes, indexes 0 to 999, so there can be at most 1000 tabs. Slot i is the box
    ''' shown on TabPages(i), and every handler reaches the current box as
    ''' rRichTextBox(TabControl1.SelectedIndex). Slots start as Nothing until getHrtf fills them.
    ''' </summary>
    Public rRichTextBox(999) As RichTextBox

    ''' <summary>
    ''' The order matters here: getHrtf must build the tabs before any setting that indexes
    ''' rRichTextBox by the selected tab, and the INI settings are read only after the tabs and the
    ''' last viewed tab exist.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Mono raises Load again whenever the window is recreated (notifyHide and notifyShow set
        ' ShowInTaskbar); the form is set up only once, as on Windows.
        If ReduceMemory IsNot Nothing Then Exit Sub

        ' Creating the timer here also sets the field that the guard above tests, so a second Load
        ' returns at once.
        ReduceMemory = New System.Windows.Forms.Timer
        ReduceMemory.Interval = 500
        ReduceMemory.Enabled = True
        ' GetProcessesByName includes this process, so UBound > 0 means at least one other process
        ' has the same name. This instance then shows the message and End stops it at once.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            MessageBox.Show("程序已在运行,只能打开一个实例!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        NotifyIcon1.Icon = Me.Icon

        ' Set before getHrtf: under Mono, selecting the last viewed tab there already raises
        ' RichTextBox1_SelectionChanged, which reads this size.
        ToolStripComboBox2.Text = "9"

        ' Builds every tab from the Data folder and selects the tab saved as LastView.
        getHrtf()

        ' Lists every installed font family name in the font combo box.
        Dim MyFontFamilies() As FontFamily
        MyFontFamilies = FontFamily.Families
        Dim TheFont As FontFamily
        For Each TheFont In MyFontFamilies
            ToolStripComboBox1.ComboBox.Items.Add(TheFont.Name)
        Next TheFont

        ' Sets only the combo's text; the fonts in the boxes do not change.
        ToolStripComboBox1.Text = "宋体"

        Dim SetupFile As String
        ' Setup.ini sits next to the executable; the path is built with a backslash.
        SetupFile = Application.StartupPath & "\Setup.ini"

        ' The returned strings convert implicitly to Integer, so a non-numeric stored value raises
        ' InvalidCastException here.
        Me.Width = GetINI("ZalraTec", "Width", "670", SetupFile)
        Me.Height = GetINI("ZalraTec", "Height", "545", SetupFile)
        ' The default centres the window on the primary screen. For example, a 1920-pixel-wide
        ' screen and the default width 670 give 960 - 335 = 625.
        Me.Left = GetINI("ZalraTec", "Left", SystemInformation.PrimaryMonitorSize.Width / 2 - Me.Width / 2, SetupFile)
        Me.Top = GetINI("ZalraTec", "Top", SystemInformation.PrimaryMonitorSize.Height / 2 - Me.Height / 2, SetupFile)
        ' Alpha holds the Opacity value written at close; "1" means fully opaque.
        Me.Opacity = GetINI("ZalraTec", "Alpha", "1", SetupFile)
        ' Only the exact text "0" turns top-most off; any other stored value turns it on and
        ' checks the toolbar button.
        If GetINI("ZalraTec", "TopMost", "0", SetupFile) = "0" Then
            Me.TopMost = False
            ToolStripButton10.Checked = False
        Else
            Me.TopMost = True
            ToolStripButton10.Checked = True
        End If

        ' Background colour components default to 255 each, which is white. Color.FromArgb throws
        ' ArgumentException for a component outside 0 to 255.
        Dim bk(2) As Integer
        bk(0) = GetINI("ZalraTec", "BKColorR", "255", SetupFile)
        bk(1) = GetINI("ZalraTec", "BKColorG", "255", SetupFile)
        bk(2) = GetINI("ZalraTec", "BKColorB", "255", SetupFile)
        ' Only the box of the selected tab gets the stored colour; the other boxes keep their
        ' default background.
        rRichTextBox(TabControl1.SelectedIndex).BackColor = Color.FromArgb(bk(0), bk(1), bk(2))

        ' Anything other than "1" under konwUrl turns link detection off. As with the colour, only
        ' the selected box is changed.
        If GetINI("ZalraTec", "konwUrl", "1", SetupFile) = "1" Then
            TMenu_url.Checked = True
            rRichTextBox(TabControl1.SelectedIndex).DetectUrls = True
        Else
            TMenu_url.Checked = False
            rRichTextBox(TabControl1.SelectedIndex).DetectUrls = False
        End If

        ' Only the menu check is set here; RichTextBox1_LinkClicked reads it each time a link is
        ' clicked.
        If GetINI("ZalraTec", "Translate", "1", SetupFile) = "1" Then
            TMenu_translate.Checked = True
        Else
            TMenu_translate.Checked = False
        End If

        ' Ticks the opacity menu item that matches the opacity just loaded.
        selectChecked()

    End Sub

    Private WithEvents ReduceMemory As System.Windows.Forms.Timer

    ''' <summary>
    ''' Every 500 ms, writes a minimum working set of 5 for this process, twice, through two
    ''' separate Process objects.
    ''' </summary>
    Private Sub ReduceMemory_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReduceMemory.Tick
        Try
            Dim CurrentProcess As Process = Process.GetCurrentProcess()
            CurrentProcess.MinWorkingSet = New IntPtr(5)
            Dim NextProcess As Process = Process.GetCurrentProcess()
            NextProcess.MinWorkingSet = New IntPtr(5)
        Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' Mono on Linux has no working-set limits, and its setter throws.
        End Try
    End Sub

    ''' <summary>
    ''' Saves the window place and settings to Setup.ini, then ends the process.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dim SetupFile As String
        SetupFile = Application.StartupPath & "\Setup.ini"

        ' Closed while minimised to the tray, the form has the minimised place and size; the
        ' normal ones are saved instead.
        Dim place As Rectangle = If(Me.WindowState = FormWindowState.Minimized, Me.RestoreBounds, Me.Bounds)
        WriteINI("ZalraTec", "Width", place.Width, SetupFile)
        WriteINI("ZalraTec", "Height", place.Height, SetupFile)
        WriteINI("ZalraTec", "Left", place.Left, SetupFile)
        WriteINI("ZalraTec", "Top", place.Top, SetupFile)
        ' Opacity is written as its text form, which Load reads back with the same conversion.
        WriteINI("ZalraTec", "Alpha", Me.Opacity, SetupFile)
        ' getHrtf reads this index to reselect the tab on the next start.
        WriteINI("ZalraTec", "LastView", TabControl1.SelectedIndex, SetupFile)
        ' Only the selected box's background is saved, and Load applies it to the selected tab
        ' after restoring LastView.
        Me.WriteINI("ZalraTec", "BKColorR", rRichTextBox(TabControl1.SelectedIndex).BackColor.R, SetupFile)
        Me.WriteINI("ZalraTec", "BKColorG", rRichTextBox(TabControl1.SelectedIndex).BackColor.G, SetupFile)
        Me.WriteINI("ZalraTec", "BKColorB", rRichTextBox(TabControl1.SelectedIndex).BackColor.B, SetupFile)

        ' End stops the process without further cleanup, so the tray icon is cleared and hidden
        ' first.
        Me.NotifyIcon1.Icon = Nothing
        Me.NotifyIcon1.Visible = False

        Me.Dispose()
        End

    End Sub

    ''' <summary>
    ''' Creates one tab and box per file in the Data folder. When the folder is empty, it creates a
    ''' single default tab and saves it. Afterwards it wires the shared handlers to each box and
    ''' reselects the last viewed tab.
    ''' </summary>
    Private Sub getHrtf()
        Dim noteFiles() As String

        ' The folder is created first so that GetFiles below does not throw
        ' DirectoryNotFoundException on a first run.
        If Directory.Exists(Application.StartupPath & "\Data") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Data")
        End If

        ' Every file in the folder gets a tab, whatever its extension, and the title cut below
        ' expects the NNNtitle.hrtf form.
        noteFiles = Directory.GetFiles(Application.StartupPath & "\Data" & "\")
        ' Tabs follow the NNN prefixes; Linux lists a folder in no set order.
        Array.Sort(noteFiles)

        If noteFiles.Length > 0 Then
            ' Each file index also indexes the array, so the folder must hold fewer than 1000
            ' files.
            For index As Integer = 0 To noteFiles.Length - 1

                rRichTextBox(index) = New RichTextBox
                ' Fixed starting size and place; the anchors set below make the box stretch with
                ' its tab page when the form is resized.
                rRichTextBox(index).Size = New System.Drawing.Size(646, 455)

                rRichTextBox(index).Location = New System.Drawing.Point(0, 1)
                Dim pagename As String
                ' Cuts the tab title out of a "NNNtitle.hrtf" path. It skips the last path
                ' separator and the three-digit prefix (+4), and drops 8 characters (3 prefix + 5 for
                ' ".hrtf"). For example, in "D:\N\Data\002Work.hrtf" (length 22) the last "\" is at
                ' 10, so this reads from 14 for 22-10-8 = 4 characters and gives "Work".
                pagename = Mid$(noteFiles(index), InStrRev(noteFiles(index), Path.DirectorySeparatorChar) + 4, Len(noteFiles(index)) - InStrRev(noteFiles(index), Path.DirectorySeparatorChar) - 8)
                rRichTextBox(index).Name = pagename

                rRichTextBox(index).AcceptsTab = True
                rRichTextBox(index).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                rRichTextBox(index).BorderStyle = System.Windows.Forms.BorderStyle.None
                ' All boxes share one context menu, whose Opening handler checks the selected
                ' tab's box.
                rRichTextBox(index).ContextMenuStrip = Me.ContextMenuStrip1
                rRichTextBox(index).EnableAutoDragDrop = True
                rRichTextBox(index).ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical

                TabControl1.TabPages.Add(pagename)
                ' Pages are added in the same order as the array slots, so TabPages(index) is the
                ' page just added for rRichTextBox(index).
                TabControl1.TabPages(index).Controls.Add(rRichTextBox(index))
                ' LoadFile with no stream type expects RTF, so a file in the folder that is not
                ' RTF raises ArgumentException.
                rRichTextBox(index).LoadFile(noteFiles(index))

                ' The same three handlers serve every box. Each of them works on the selected
                ' tab's box, not on the sender.
                AddHandler rRichTextBox(index).SelectionChanged, AddressOf RichTextBox1_SelectionChanged
                AddHandler rRichTextBox(index).LinkClicked, AddressOf RichTextBox1_LinkClicked
                AddHandler rRichTextBox(index).TextChanged, AddressOf RichTextBox1_TextChanged

            Next
        Else
            ' With no files, a single tab titled 标签1 is created, set up the same way as each tab
            ' in the loop.
            rRichTextBox(0) = New RichTextBox
            rRichTextBox(0).Size = New System.Drawing.Size(646, 455)

            rRichTextBox(0).Location = New System.Drawing.Point(0, 1)
            Dim pagename As String
            pagename = "标签1"
            rRichTextBox(0).Name = pagename

            rRichTextBox(0).AcceptsTab = True
            rRichTextBox(0).Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            rRichTextBox(0).BorderStyle = System.Windows.Forms.BorderStyle.None
            rRichTextBox(0).ContextMenuStrip = Me.ContextMenuStrip1
            rRichTextBox(0).EnableAutoDragDrop = True
            rRichTextBox(0).ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical

            TabControl1.TabPages.Add(pagename)
            TabControl1.TabPages(0).Controls.Add(rRichTextBox(0))
            ' Saves the empty document at once as 000标签1.hrtf, so the next start finds a file and
            ' builds the tab from it.
            rRichTextBox(0).SaveFile(Application.StartupPath & "\Data\" & "000" & TabControl1.TabPages(0).Text & ".hrtf", RichTextBoxStreamType.RichText)
            rRichTextBox(0).Rtf = ""

            AddHandler rRichTextBox(0).SelectionChanged, AddressOf RichTextBox1_SelectionChanged
            AddHandler rRichTextBox(0).LinkClicked, AddressOf RichTextBox1_LinkClicked
            AddHandler rRichTextBox(0).TextChanged, AddressOf RichTextBox1_TextChanged

        End If
        ' Restores the tab saved at close, or the first tab by default. Changing the selection
        ' also focuses the box through TabControl1_SelectedIndexChanged.
        TabControl1.SelectedIndex = (GetINI("ZalraTec", "LastView", "0", Application.StartupPath & "\Setup.ini"))

    End Sub

    ''' <summary>
    ''' Rewrites the whole document of the selected tab on each change, under a name made of a
    ''' three-digit index prefix, the tab title and .hrtf.
    ''' </summary>
    Public Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim prefix As String

        ' Recreates the folder if it has been removed while the program runs, since SaveFile does
        ' not create folders.
        If Directory.Exists(Application.StartupPath & "\Data") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Data")
        End If

        ' Pads the index to three digits. For example, index 7 gives "007", 42 gives "042" and 123
        ' gives "123". getHrtf sorts on this prefix and skips its three characters when cutting
        ' the title.
        If TabControl1.SelectedIndex < 10 Then
            prefix = "00" & TabControl1.SelectedIndex
        Else
            If TabControl1.SelectedIndex >= 10 And TabControl1.SelectedIndex < 100 Then
                prefix = "0" & TabControl1.SelectedIndex
            Else
                prefix = TabControl1.SelectedIndex
            End If
        End If

        rRichTextBox(TabControl1.SelectedIndex).SaveFile(Application.StartupPath & "\Data\" & prefix & TabControl1.TabPages(TabControl1.SelectedIndex).Text & ".hrtf", RichTextBoxStreamType.RichText)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Moves keyboard focus into the newly selected tab's box.
        rRichTextBox(TabControl1.SelectedIndex).Focus()
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Dialog1 serves both new-tab and rename; the caption and prompt are set before it is
        ' shown modally.
        Dialog1.Text = "新建标签"
        Dialog1.Label1.Text = "请输入标签名称："
        Dialog1.ShowDialog()
    End Sub

    Private Sub MenuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFind.Click
        ' Opens the find window without blocking this form; ToolStripButton8 does the same.
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Exports the selected tab to a file chosen by the user.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim saveDialog As New SaveFileDialog
        saveDialog.Filter = "DOC文档.doc|*.doc|RTF文件.rtf|*.rtf|TXT文本.txt|*.txt"
        saveDialog.FileName = "新标签.doc"
        If saveDialog.ShowDialog = DialogResult.OK And saveDialog.FileName.Length > 0 Then
            ' Only an exact lower-case "txt" ending saves plain text. A .doc or .rtf name, or an
            ' upper-case "TXT", gets RTF content.
            If Strings.Right(saveDialog.FileName, 3) = "txt" Then
                rRichTextBox(TabControl1.SelectedIndex).SaveFile(saveDialog.FileName, RichTextBoxStreamType.PlainText)
            Else : rRichTextBox(TabControl1.SelectedIndex).SaveFile(saveDialog.FileName, RichTextBoxStreamType.RichText)
            End If
        End If

    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Keeps the tab control and toolbar filling the form with fixed margins. For example, a
        ' 545-pixel-high form gives a 483-pixel tab control, and a 670-pixel-wide form gives 660
        ' for the tab control and 665 for the toolbar.
        TabControl1.Height = Me.Height - 62
        TabControl1.Width = Me.Width - 10
        ToolStrip1.Width = Me.Width - 5
    End Sub

    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focuses the selected box once the window is first shown, so typing goes straight into
        ' the note.
        rRichTextBox(TabControl1.SelectedIndex).Focus()
    End Sub

    ''' <summary>
    ''' Mirrors the caret's formatting on the toolbar: bold, italic, underline, centre and right
    ''' alignment, plus the font name and size. SelectionFont is Nothing when the selection mixes
    ''' fonts, and then the buttons keep their previous state. The left-alignment button is not
    ''' updated here.
    ''' </summary>
    Public Sub RichTextBox1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' SelectedIndex is -1 while no tab is selected, for example before getHrtf has added any
        ' page.
        If Not TabControl1.SelectedIndex = -1 Then
            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont IsNot Nothing Then

                If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Bold = True Then
                    ToolStripButton4.Checked = True

                Else
                    ToolStripButton4.Checked = False
                End If

                If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Italic = True Then
                    ToolStripButton5.Checked = True

                Else
                    ToolStripButton5.Checked = False
                End If

                If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Underline = True Then
                    ToolStripButton6.Checked = True

                Else
                    ToolStripButton6.Checked = False
                End If

                If rRichTextBox(TabControl1.SelectedIndex).SelectionAlignment = HorizontalAlignment.Center Then
                    ToolStripButton14.Checked = True

                Else
                    ToolStripButton14.Checked = False
                End If

                If rRichTextBox(TabControl1.SelectedIndex).SelectionAlignment = HorizontalAlignment.Right Then
                    ToolStripButton15.Checked = True

                Else
                    ToolStripButton15.Checked = False
                End If

                ToolStripComboBox1.Text = rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Name
                ' The size appears as its text form, for example "9".
                ToolStripComboBox2.Text = rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Size

                ' Every selection change sets the font from the two combo boxes, but only where it
                ' differs from the selection's: Mono's RichTextBox breaks a loaded document when an
                ' unchanged font is assigned. The size is the selection's own, as the size list holds
                ' whole sizes only and keeps its last one for a size such as 10.5.
                Dim f As New Font(ToolStripComboBox1.Text, rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Size, rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Style)
                If Not f.Equals(rRichTextBox(TabControl1.SelectedIndex).SelectionFont) Then rRichTextBox(TabControl1.SelectedIndex).SelectionFont = f

            End If
        End If
    End Sub

    Private Sub ToolStripComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.DropDownClosed
        ' CInt rounds the size text, so "10.5" becomes 10 through round-half-to-even, and
        ' non-numeric text throws InvalidCastException. The two-argument Font constructor gives
        ' regular style, so bold, italic and underline on the selection are replaced.
        rRichTextBox(TabControl1.SelectedIndex).SelectionFont = New Font(ToolStripComboBox1.Text, CInt(ToolStripComboBox2.Text))
    End Sub

    Private Sub ToolStripComboBox2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.DropDownClosed
        rRichTextBox(TabControl1.SelectedIndex).SelectionFont = New Font(ToolStripComboBox1.Text, CInt(ToolStripComboBox2.Text))
    End Sub

    ''' <summary>
    ''' Toggles bold on the selection while keeping its italic and underline. It acts only when the
    ''' selection has a single font.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If rRichTextBox(TabControl1.SelectedIndex).SelectionFont IsNot Nothing Then
            Dim oldFont As Font = rRichTextBox(TabControl1.SelectedIndex).SelectionFont
            Dim newFontStyle As FontStyle
            ' The new style starts from Regular or Bold, the opposite of the current bold state.
            ' Strikeout is not carried over.
            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Bold = True Then
                newFontStyle = FontStyle.Regular
                ToolStripButton4.Checked = False
            Else
                newFontStyle = FontStyle.Bold
                ToolStripButton4.Checked = True
            End If

            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Italic = True Then
                ' Adding works like Or here, because each flag is added at most once to a value
                ' that lacks it. For example, bold plus italic becomes Regular + Italic = Italic.
                newFontStyle = newFontStyle + FontStyle.Italic
            End If
            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Underline = True Then
                newFontStyle = newFontStyle + FontStyle.Underline
            End If
            rRichTextBox(TabControl1.SelectedIndex).SelectionFont = New Font(
                           oldFont.FontFamily, oldFont.Size, newFontStyle)
        End If
    End Sub

    ''' <summary>
    ''' Toggles italic the same way, keeping bold and underline.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If rRichTextBox(TabControl1.SelectedIndex).SelectionFont IsNot Nothing Then
            Dim oldFont As Font = rRichTextBox(TabControl1.SelectedIndex).SelectionFont
            Dim newFontStyle As FontStyle

            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Italic = True Then
                newFontStyle = FontStyle.Regular
                ToolStripButton5.Checked = False
            Else
                newFontStyle = FontStyle.Italic
                ToolStripButton5.Checked = True
            End If

            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Bold = True Then
                newFontStyle = newFontStyle + FontStyle.Bold
            End If
            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Underline = True Then
                newFontStyle = newFontStyle + FontStyle.Underline
            End If
            rRichTextBox(TabControl1.SelectedIndex).SelectionFont = New Font(
                 oldFont.FontFamily, oldFont.Size, newFontStyle)
        End If
    End Sub

    ''' <summary>
    ''' Toggles underline the same way, keeping bold and italic.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If rRichTextBox(TabControl1.SelectedIndex).SelectionFont IsNot Nothing Then
            Dim oldFont As Font = rRichTextBox(TabControl1.SelectedIndex).SelectionFont
            Dim newFontStyle As FontStyle

            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Underline = True Then
                newFontStyle = FontStyle.Regular
                ToolStripButton6.Checked = False

            Else
                newFontStyle = FontStyle.Underline
                ToolStripButton6.Checked = True
            End If

            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Bold = True Then
                newFontStyle = newFontStyle + FontStyle.Bold
            End If
            If rRichTextBox(TabControl1.SelectedIndex).SelectionFont.Italic = True Then
                newFontStyle = newFontStyle + FontStyle.Italic
            End If

            rRichTextBox(TabControl1.SelectedIndex).SelectionFont = New Font(
                oldFont.FontFamily, oldFont.Size, newFontStyle)

        End If
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        ' Sets left alignment and clears the other two alignment buttons. The left button itself
        ' is never checked by this code.
        rRichTextBox(TabControl1.SelectedIndex).SelectionAlignment = HorizontalAlignment.Left
        ToolStripButton14.Checked = False
        ToolStripButton15.Checked = False

    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' Checks only the centre button, so the three buttons behave as one choice.
        rRichTextBox(TabControl1.SelectedIndex).SelectionAlignment = HorizontalAlignment.Center
        ToolStripButton13.Checked = False
        ToolStripButton14.Checked = True
        ToolStripButton15.Checked = False
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionAlignment = HorizontalAlignment.Right
        ToolStripButton13.Checked = False
        ToolStripButton14.Checked = False
        ToolStripButton15.Checked = True
    End Sub

    ''' <summary>
    ''' Enables each context menu item only where it can act on the selected box at the moment the
    ''' menu opens.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' GetFormats(False) lists only the formats stored directly on the clipboard, and any
        ' format at all enables Paste.
        If Clipboard.GetDataObject() IsNot Nothing AndAlso Clipboard.GetDataObject().GetFormats(False).Length > 0 Then
            MenuPaste.Enabled = True
        Else
            MenuPaste.Enabled = False
        End If

        ' In VB an empty SelectedText compares equal to Nothing, so an empty selection disables
        ' Cut and Copy.
        If rRichTextBox(TabControl1.SelectedIndex).SelectedText = Nothing Then
            MenuCut.Enabled = False
            MenuCopy.Enabled = False
        Else
            MenuCut.Enabled = True
            MenuCopy.Enabled = True
        End If

        ' UndoActionName is empty when there is nothing to undo.
        If rRichTextBox(TabControl1.SelectedIndex).UndoActionName = "" Then
            MenuUndo.Enabled = False
        Else
            MenuUndo.Enabled = True
        End If

        If rRichTextBox(TabControl1.SelectedIndex).Text = "" Then
            MenuSelectAll.Enabled = False
            MenuDel.Enabled = False
        Else
            MenuSelectAll.Enabled = True
            MenuDel.Enabled = True
        End If

    End Sub

    Private Sub MenuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUndo.Click
        rRichTextBox(TabControl1.SelectedIndex).Undo()
    End Sub

    Private Sub MenuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCut.Click
        rRichTextBox(TabControl1.SelectedIndex).Cut()
    End Sub

    Private Sub MenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopy.Click
        rRichTextBox(TabControl1.SelectedIndex).Copy()
    End Sub

    Private Sub MenuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPaste.Click
        rRichTextBox(TabControl1.SelectedIndex).Paste()
    End Sub

    Private Sub MenuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSelectAll.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectAll()
    End Sub

    Private Sub MenuDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDel.Click
        ' Clear empties the whole document, not just the selection, and the TextChanged handler
        ' then saves the empty file.
        rRichTextBox(TabControl1.SelectedIndex).Clear()
    End Sub

    Private Sub MenuDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTime.Click
        ' Now turns into text in the current culture's date and time format and goes at the end of
        ' the document, not at the caret.
        rRichTextBox(TabControl1.SelectedIndex).AppendText(Now)
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Form2.Show()
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        ' After confirmation, moves the notes to a Bak folder, empties the settings and restarts
        ' the program.
        If MsgBox("此操作将会删除现有的所有文件" & vbCrLf & vbCrLf & "以及还原所有默认设置,是否继续?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "恢复默认") = MsgBoxResult.Yes Then
            If Directory.Exists(Application.StartupPath & "\Data") = True Then
                ' Directory.Move needs the target to be absent, so an older Bak folder is deleted
                ' with its contents first.
                If Directory.Exists(Application.StartupPath & "\Bak") = True Then Directory.Delete(Application.StartupPath & "\Bak", True)
                Directory.Move(Application.StartupPath & "\Data", Application.StartupPath & "\Bak")
            End If
            If File.Exists(Application.StartupPath & "\Setup.ini") = True Then
                ' File.Create truncates the existing file to zero length, so every setting falls
                ' back to its default on the next start.
                File.Create(Application.StartupPath & "\Setup.ini")
            End If
            ' Starts a fresh copy of the executable, then End stops this one.
            Process.Start(Application.ExecutablePath)
            End
        End If
    End Sub

    Private Sub TMenu_url_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_url.Click
        ' Toggles link detection on the selected box and stores the choice under the konwUrl key
        ' that Load reads.
        If TMenu_url.Checked = True Then
            TMenu_url.Checked = False
            rRichTextBox(TabControl1.SelectedIndex).DetectUrls = False
            WriteINI("ZalraTec", "konwUrl", "0", Application.StartupPath & "\Setup.ini")
        Else
            TMenu_url.Checked = True
            rRichTextBox(TabControl1.SelectedIndex).DetectUrls = True
            WriteINI("ZalraTec", "konwUrl", "1", Application.StartupPath & "\Setup.ini")
        End If
    End Sub

    Private Sub TMenu_translate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_translate.Click
        ' Stores the translate choice under the Translate key; RichTextBox1_LinkClicked reads only
        ' the menu check.
        If TMenu_translate.Checked = True Then
            TMenu_translate.Checked = False
            WriteINI("ZalraTec", "Translate", "0", Application.StartupPath & "\Setup.ini")
        Else
            TMenu_translate.Checked = True
            WriteINI("ZalraTec", "Translate", "1", Application.StartupPath & "\Setup.ini")
        End If
    End Sub

    Public Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        ' With translation off, the link text goes to the shell, which opens it with its default
        ' handler. With it on, the link is placed inside a translation-page address with English
        ' as the source language and simplified Chinese as the target.
        If TMenu_translate.Checked = False Then
            Process.Start(e.LinkText)
        Else
            Process.Start("http://translate.google.com.hk/translate?u=" & e.LinkText & "&sl=en&tl=zh-CN&hl=&ie=UTF-8")
        End If
    End Sub

    Private Sub TMenu_tosimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_tosimple.Click
        ' StrConv converts the selected text to simplified characters, and assigning SelectedText
        ' puts it back in place of the selection.
        rRichTextBox(TabControl1.SelectedIndex).SelectedText = StrConv(rRichTextBox(TabControl1.SelectedIndex).SelectedText, VbStrConv.SimplifiedChinese)
    End Sub

    Private Sub TMenu_tobig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_tobig.Click
        ' Converts the selection to traditional characters in the same way.
        rRichTextBox(TabControl1.SelectedIndex).SelectedText = StrConv(rRichTextBox(TabControl1.SelectedIndex).SelectedText, VbStrConv.TraditionalChinese)
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Toggles top-most, keeps the button check in step and stores the state under the TopMost
        ' key that Load reads.
        If Me.TopMost = True Then
            ToolStripButton10.Checked = False
            Me.TopMost = False
            WriteINI("ZalraTec", "TopMost", "0", Application.StartupPath & "\Setup.ini")
        Else
            ToolStripButton10.Checked = True
            Me.TopMost = True
            WriteINI("ZalraTec", "TopMost", "1", Application.StartupPath & "\Setup.ini")
        End If
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        ' The font-colour swatch items 13 to 21 each apply their own BackColor as the colour of
        ' the selected text.
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem13.BackColor
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem14.BackColor
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem15.BackColor
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem16.BackColor
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem17.BackColor
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem18.BackColor
    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem19.BackColor
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem20.BackColor
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        rRichTextBox(TabControl1.SelectedIndex).SelectionColor = ToolStripMenuItem21.BackColor
    End Sub

    Private Sub TMenu_moreFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_moreFontColor.Click
        ' Opens the colour dialog on the selection's current colour and applies only a colour
        ' confirmed with OK.
        Dim myColorDialog As New ColorDialog()
        myColorDialog.Color = rRichTextBox(TabControl1.SelectedIndex).SelectionColor
        If myColorDialog.ShowDialog() = DialogResult.OK Then
            rRichTextBox(TabControl1.SelectedIndex).SelectionColor = myColorDialog.Color
        End If
        myColorDialog.Dispose()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        ' The background swatch items 22 to 30 each apply their own BackColor to the whole
        ' selected box. This is the colour FormClosed saves.
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem22.BackColor
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem23.BackColor
    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem24.BackColor
    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem25.BackColor
    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem26.BackColor
    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem27.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem27.BackColor
    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem28.BackColor
    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem29.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem29.BackColor
    End Sub

    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        rRichTextBox(TabControl1.SelectedIndex).BackColor = ToolStripMenuItem30.BackColor
    End Sub

    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        ' Custom background colour, starting from the box's current one.
        Dim myColorDialog As New ColorDialog()
        myColorDialog.Color = rRichTextBox(TabControl1.SelectedIndex).BackColor
        If myColorDialog.ShowDialog() = DialogResult.OK Then
            rRichTextBox(TabControl1.SelectedIndex).BackColor = myColorDialog.Color
        End If
        myColorDialog.Dispose()
    End Sub

    Private Sub TMenu_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_about.Click
        MsgBox("华联多页面记事本 1.0" & vbCrLf & vbCrLf & "更新于 2010年11月5日", MsgBoxStyle.Information, "QQ12345678")
    End Sub

    Private Sub TMenu_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_update.Click
        ' Fetches a web page, reads the version text from its title and compares it with a fixed
        ' name and version.
        Dim request As HttpWebRequest = WebRequest.Create("http://update.example/notepad.html")
        Try
            Dim response As HttpWebResponse = request.GetResponse
            ' Decodes the page with Encoding.Default, the system's ANSI code page.
            Dim reader As StreamReader = New StreamReader(response.GetResponseStream, System.Text.Encoding.Default)
            Dim html As String = reader.ReadToEnd
            response.Close()

            ' The "<title>" marker is 7 characters long, so +7 starts just after it. The version
            ' is the text between that point and endPos. A page without the markers gives Mid a
            ' negative length, and is caught below as a check that could not be made.
            Dim startPos As Integer = InStr(html, "<title>") + 7
            Dim endPos As Integer = InStr(html, "_sample个人空间")
            Dim title As String = Mid(html, startPos, endPos - startPos)
            ' Any title other than this exact string counts as a newer version, and the download
            ' page is opened.
            If title = "华联多页面记事本1.0" Then
                MsgBox("暂未更新,已是最新版本,感谢您的支持!", MsgBoxStyle.Information, "检查更新")
            Else
                MsgBox("检测到更新版本,前去下载吧!", MsgBoxStyle.Information, "检查更新")
                Process.Start("http://update.example/notepad.html")
            End If
        Catch exp As Exception When TypeOf exp Is System.Net.WebException Or TypeOf exp Is ArgumentException
            MessageBox.Show("您的网络已断开,无法检查更新!", "网络检测", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub TMenu_support_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_support.Click
        Process.Start("http://support.example")
    End Sub

    Private Sub notifyShow()
        ' Shows the window again from the tray, restores its taskbar button and normal size, and
        ' hides the tray icon.
        Me.Show()
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
        Me.NotifyIcon1.Visible = False
    End Sub
    Private Sub notifyHide()
        ' Hides the window and its taskbar button, and leaves the tray icon as the only way back.
        Me.Hide()
        Me.ShowInTaskbar = False
        Me.NotifyIcon1.Visible = True
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Any mouse button on the tray icon restores the window.
        notifyShow()
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Minimising sends the window to the tray and shows a balloon with the time since boot.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.notifyHide()
            ' TickCount is milliseconds since boot, read here as unsigned (it turns negative after
            ' 24.9 days), so this gives seconds. For example, 9000 s shows as 9000 \ 3600 = 2 hours
            ' and (9000 Mod 3600) \ 60 = 30 minutes.
            Dim time As Integer = (Environment.TickCount() And &HFFFFFFFFL) / 1000
            Me.NotifyIcon1.BalloonTipTitle = "系统运行时间"
            Me.NotifyIcon1.BalloonTipText = "您的计算机已运行:" & time \ 3600 & "小时" & (time Mod 3600) \ 60 & "分钟"
            ' Asks for the balloon to show for 4000 ms, which is 4 seconds.
            Me.NotifyIcon1.ShowBalloonTip(4000)

        End If

    End Sub

    Private Sub ToolStripMenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem43.Click
        ' Item 43 sets full opacity, and items 34 to 42 set 90% down to 10% in steps of 10. Each
        ' one then calls selectChecked so that only its own tick shows.
        Me.Opacity = 1
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click
        Me.Opacity = 0.9
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem35.Click
        Me.Opacity = 0.8
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem36.Click
        Me.Opacity = 0.7
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem37.Click
        Me.Opacity = 0.6
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem38.Click
        Me.Opacity = 0.5
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem39.Click
        Me.Opacity = 0.4
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem40.Click
        Me.Opacity = 0.3
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem41.Click
        Me.Opacity = 0.2
        selectChecked()
    End Sub

    Private Sub ToolStripMenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem42.Click
        Me.Opacity = 0.1
        selectChecked()
    End Sub

    ''' <summary>
    ''' Clears every opacity tick, then ticks the item whose value equals the form's Opacity
    ''' exactly. A value outside the ten steps, such as 0.85 loaded from Setup.ini, leaves none
    ''' ticked.
    ''' </summary>
    Private Sub selectChecked()
        ToolStripMenuItem34.Checked = False
        ToolStripMenuItem35.Checked = False
        ToolStripMenuItem36.Checked = False
        ToolStripMenuItem37.Checked = False
        ToolStripMenuItem38.Checked = False
        ToolStripMenuItem39.Checked = False
        ToolStripMenuItem40.Checked = False
        ToolStripMenuItem41.Checked = False
        ToolStripMenuItem42.Checked = False
        ToolStripMenuItem43.Checked = False

        If Me.Opacity = 1 Then
            ToolStripMenuItem43.Checked = True
        Else
            If Me.Opacity = 0.9 Then
                ToolStripMenuItem34.Checked = True
            Else
                If Me.Opacity = 0.8 Then
                    ToolStripMenuItem35.Checked = True
                Else
                    If Me.Opacity = 0.7 Then
                        ToolStripMenuItem36.Checked = True
                    Else
                        If Me.Opacity = 0.6 Then
                            ToolStripMenuItem37.Checked = True
                        Else
                            If Me.Opacity = 0.5 Then
                                ToolStripMenuItem38.Checked = True
                            Else
                                If Me.Opacity = 0.4 Then
                                    ToolStripMenuItem39.Checked = True
                                Else
                                    If Me.Opacity = 0.3 Then
                                        ToolStripMenuItem40.Checked = True
                                    Else
                                        If Me.Opacity = 0.2 Then
                                            ToolStripMenuItem41.Checked = True
                                        Else
                                            If Me.Opacity = 0.1 Then
                                                ToolStripMenuItem42.Checked = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TMenu_Del_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_Del.Click
        ' Deletes the selected tab after confirmation, but always keeps at least one tab.
        If Not TabControl1.TabCount = 1 Then
            If MsgBox("确定删除以下标签吗?" & vbCrLf & vbCrLf & TabControl1.SelectedTab.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "删除询问") = MsgBoxResult.Yes Then
                ' For a tab that is not the last, the last tab's title and content move into the
                ' selected slot, and then the last page is removed. The former last tab thus takes
                ' the deleted tab's place.
                If Not TabControl1.SelectedIndex = TabControl1.TabCount - 1 Then
                    TabControl1.SelectedTab.Text = TabControl1.TabPages(TabControl1.TabCount - 1).Text
                    rRichTextBox(TabControl1.SelectedIndex).Rtf = rRichTextBox(TabControl1.TabCount - 1).Rtf
                    ' Removing the page raises ControlRemoved, which rewrites the Data folder to
                    ' match the remaining tabs.
                    TabControl1.TabPages.Remove(TabControl1.TabPages(TabControl1.TabCount - 1))
                Else
                    ' Mono can't remove the selected page cleanly, so the one before it is selected
                    ' first and then the last page goes, as in the branch above.
                    TabControl1.SelectedIndex = TabControl1.SelectedIndex - 1
                    TabControl1.TabPages.Remove(TabControl1.TabPages(TabControl1.TabCount - 1))
                End If
            End If
        Else
            MsgBox("无法删除,至少保留一项", MsgBoxStyle.Exclamation, "删除失败")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the whole Data folder and recreates it. Then it saves each remaining page under a
    ''' prefix that matches its current position, so the deleted tab's file and any stale numbering
    ''' disappear.
    ''' </summary>
    Private Sub TabControl1_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles TabControl1.ControlRemoved
        If Directory.Exists(Application.StartupPath & "\Data") = True Then
            Directory.Delete(Application.StartupPath & "\Data", True)
        End If
        ' Pauses 200 ms after the delete and again after the create, before any file is written.
        Thread.Sleep(200)
        If Directory.Exists(Application.StartupPath & "\Data") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Data")
        End If
        Thread.Sleep(200)

        ' Skips the page being removed, the last page in both branches of TMenu_Del_Click_1. It is
        ' still in TabPages here on Windows and already gone under Mono.
        For m As Integer = 0 To TabControl1.TabCount - 1

            Dim prefix As String
            ' Same three-digit padding as in RichTextBox1_TextChanged; for example, page 5 is
            ' saved as "005" followed by its title.
            If m < 10 Then
                prefix = "00" & m
            Else
                If m >= 10 And m < 100 Then
                    prefix = "0" & m
                Else
                    prefix = m
                End If
            End If

            If TabControl1.TabPages(m) IsNot e.Control Then rRichTextBox(m).SaveFile(Application.StartupPath & "\Data\" & prefix & TabControl1.TabPages(m).Text & ".hrtf", RichTextBoxStreamType.RichText)


        Next
        TabControl1.SelectedIndex = TabControl1.SelectedIndex + 1
    End Sub

    Private Sub TMenu_ReName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMenu_ReName.Click
        ' Reuses Dialog1 with a rename caption and prompt, shown modally.
        Dialog1.Text = "重命名"
        Dialog1.Label1.Text = "请输入新名称："
        Dialog1.ShowDialog()
    End Sub

End Class
