Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms for the tests: one thread owns every form, as the program's own UI
''' thread does, and each test's steps run there through Run.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>The text of the last message box that Answer closed.</summary>
    Public LastMessage As String

    Public ReadOnly Property Folder As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public ReadOnly Property DataDir As String
        Get
            Return Path.Combine(Folder, "Data")
        End Get
    End Property

    Public ReadOnly Property SetupIni As String
        Get
            Return Path.Combine(Folder, "Setup.ini")
        End Get
    End Property

    Public Sub Run(ByVal action As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(Sub()
                                          For Each item In work.GetConsumingEnumerable()
                                              item()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Drops the program's forms without closing them (closing ends the process), then leaves Data\
    ''' holding one note file per title and text pair, and no Setup.ini or Bak\.
    ''' </summary>
    Public Sub Prepare(ByVal ParamArray titlesAndTexts() As String)
        Drop()
        For Each old In {DataDir, Path.Combine(Folder, "Bak")}
            If Directory.Exists(old) Then Directory.Delete(old, True)
        Next
        File.Delete(SetupIni)
        Directory.CreateDirectory(DataDir)
        For i As Integer = 0 To titlesAndTexts.Length - 1 Step 2
            SaveNote(Path.Combine(DataDir, Format(i \ 2, "000") & titlesAndTexts(i) & ".hrtf"), titlesAndTexts(i + 1))
        Next
    End Sub

    ''' <summary>Writes a note file as the program writes one: RTF from a RichTextBox, in the size typing takes.</summary>
    Public Sub SaveNote(ByVal file As String, ByVal text As String)
        Using note As New RichTextBox
            ' Typed text takes the size in the toolbar, 9 at the start.
            note.Font = New Drawing.Font(note.Font.FontFamily, 9)
            note.Text = text
            note.SaveFile(file, RichTextBoxStreamType.RichText)
        End Using
    End Sub

    Public Sub Drop()
        With Global.RallaLio.My.MyProject.Forms
            .Form1 = Nothing
            .Form2 = Nothing
            .Dialog1 = Nothing
        End With
    End Sub

    ''' <summary>Starts the program's main window as the program does, over what Data\ and Setup.ini hold.</summary>
    Public Function Show() As Global.RallaLio.Form1
        Drop()
        Dim main = Global.RallaLio.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Public Function Start(ByVal ParamArray titlesAndTexts() As String) As Global.RallaLio.Form1
        Prepare(titlesAndTexts)
        Return Show()
    End Function

    ''' <summary>Answers the next dialog that passes find, from a timer as a user would answer it.</summary>
    Public Sub WhenOpen(ByVal find As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If open.Visible AndAlso find(open) Then
                                           timer.Dispose()
                                           answer(open)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with the given button and keeps its text in LastMessage.</summary>
    Public Sub Answer(ByVal button As DialogResult)
        LastMessage = Nothing
        WhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f)
                     LastMessage = CStr(Field(f, "msgbox_text"))
                     f.DialogResult = button
                 End Sub)
    End Sub

    ''' <summary>A private field of one of Mono's dialogs, as the user sees it on the screen.</summary>
    Public Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type = owner.GetType()
        Do While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Raises an event through the control's own protected On... method, as a user's action does.</summary>
    Public Sub Raise(ByVal owner As Object, ByVal method As String, ByVal args As EventArgs)
        owner.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(owner, {args})
    End Sub

    Public Function TabTitles(ByVal main As Global.RallaLio.Form1) As String()
        Return main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray()
    End Function

    ''' <summary>
    ''' Answers the next common dialog (colour or file dialog) of type T that the program opens: answer
    ''' fills it in and the dialog's own OK button is clicked.
    ''' </summary>
    Public Sub AnswerDialog(Of T As CommonDialog)(ByVal answer As Action(Of T))
        WhenOpen(Function(f) f.GetType().Name = "DialogForm" AndAlso TypeOf Field(f, "owner") Is T,
                 Sub(f)
                     Dim dialog = DirectCast(Field(f, "owner"), T)
                     answer(dialog)
                     DirectCast(Field(dialog, If(TypeOf dialog Is ColorDialog, "okButton", "openSaveButton")), Button).PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Lets the window handle what is queued, for about the given time.</summary>
    Public Sub Wait(ByVal milliseconds As Integer)
        Dim watch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
    End Sub

    ''' <summary>The text of a note file.</summary>
    Public Function Note(ByVal file As String) As String
        Using box As New RichTextBox
            box.LoadFile(Path.Combine(DataDir, file))
            Return TextOf(box)
        End Using
    End Function

    ''' <summary>A note's text, less the line end that Mono adds for the last \par of loaded RTF.</summary>
    Public Function TextOf(ByVal box As RichTextBox) As String
        Return box.Text.TrimEnd(ChrW(10))
    End Function

    Public Function NoteFiles() As String()
        Return Directory.GetFiles(DataDir).Select(Function(f) Path.GetFileName(f.Replace("\", "/"))).OrderBy(Function(f) f).ToArray()
    End Function
End Module
