Imports System.Drawing
Imports System.Threading

''' <summary>
''' The jobs that end the program with End, run as the user runs them: the built program in a
''' folder of its own, started through its launcher, its windows found and closed through the
''' window manager.
''' </summary>
Public Class ProcessTests
    ''' <summary>
    ''' The main window's title, which WaitForWindow matches at the end of a wmctrl line.
    ''' </summary>
    Private Const MainTitle As String = "华联多页面记事本 1.0"

    ''' <summary>
    ''' Each call copies the launcher, the RallaLio.exe files, the System assemblies and
    ''' libkernel32.so into a new folder named with a GUID, with an empty Data folder, so no two
    ''' runs share notes or settings.
    ''' </summary>
    Private Shared Function CopyProgram() As String
        ' The tests' own main window goes first, so that only the copy's is on the screen.
        Run(Sub()
                Drop()
                Wait(500)
            End Sub)
        ' A copy from a previous test that is still running would make the new one refuse to
        ' start.
        WaitForNoCopy()
        Dim folder = Path.Combine(Path.GetTempPath(), "RallaLio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Data"))
        For Each file In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            Dim name = Path.GetFileName(file)
            ' StartsWith("RallaLio.exe") also takes files whose names begin with the program's
            ' name, such as its config file.
            If name.StartsWith("RallaLio.exe") OrElse name.StartsWith("System.") OrElse name = "RallaLio" OrElse name = "libkernel32.so" Then
                IO.File.Copy(file, Path.Combine(folder, name))
            End If
        Next
        Return folder
    End Function

    ''' <summary>A copy that is still exiting, or not yet reaped, would make the next copy refuse to start.</summary>
    Private Shared Sub WaitForNoCopy()
        ' pgrep -x matches the exact process name. The loop polls every 200 ms and gives up after
        ' 150 tries, about 30 seconds, without failing.
        For tries As Integer = 1 To 150
            If Tool("pgrep", "-x RallaLio") = "" Then Exit For
            Thread.Sleep(200)
        Next
    End Sub

    Private Shared Function Launch(ByVal folder As String) As Process
        ' The working directory is the copy's folder, where the tests then look for Setup.ini,
        ' Data and Bak.
        Return Process.Start(New ProcessStartInfo(Path.Combine(folder, "RallaLio"), "RallaLio.exe") With {.WorkingDirectory = folder, .UseShellExecute = False})
    End Function

    ''' <summary>
    ''' Tool returns only standard output. An empty result is what WaitForNoCopy takes to mean that
    ''' no copy is running.
    ''' </summary>
    Private Shared Function Tool(ByVal name As String, ByVal arguments As String) As String
        Using command = Process.Start(New ProcessStartInfo(name, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim output = command.StandardOutput.ReadToEnd()
            command.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>The line of wmctrl -lG for the window with that title, once it is on the screen.</summary>
    Private Shared Function WaitForWindow(ByVal title As String) As String()
        ' The fields of a wmctrl -lG line are id, desktop, x, y, width and height, then the host
        ' and title, so window(0) is the id, window(2) and (3) the place, and window(4) and (5)
        ' the size.
        Dim find = Function() Tool("wmctrl", "-lG").Split(ChrW(10)).FirstOrDefault(Function(l) l.EndsWith(" " & title))
        For tries As Integer = 1 To 150
            If find() IsNot Nothing Then
                ' Its place and size are read once the window has settled.
                Thread.Sleep(1500)
                Return find().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            End If
            Thread.Sleep(200)
        Next
        ' After 150 tries, about 30 seconds, the list of open windows goes into the error.
        Throw New TimeoutException(title & " is not among: " & Tool("wmctrl", "-l"))
    End Function

    Private Shared Sub CloseWindow(ByVal window() As String, ByVal program As Process)
        ' wmctrl -c closes the window by its id, as the window manager's close does, and the
        ' program then has 15 seconds to exit.
        Tool("wmctrl", "-i -c " & window(0))
        Assert.True(program.WaitForExit(15000))
    End Sub

    ''' <summary>Ends whatever the test left running from its folder, and removes the folder.</summary>
    Private Shared Sub Remove(ByVal folder As String)
        ' pkill -f matches the whole command line, so it ends any process started from this
        ' folder.
        Tool("pkill", "-f " & folder)
        WaitForNoCopy()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>The values of the keys in the copy's Setup.ini, Nothing for a key it lacks.</summary>
    Private Shared Function Settings(ByVal folder As String, ByVal ParamArray keys() As String) As String()
        Dim lines = IO.File.ReadAllLines(Path.Combine(folder, "Setup.ini"))
        ' Only a line that begins with the exact key followed by "=" counts, and the first one
        ' wins. For "Alpha=0.7" the result is "0.7".
        Return keys.Select(Function(key) lines.Where(Function(l) l.StartsWith(key & "=")).Select(Function(l) l.Substring(key.Length + 1)).FirstOrDefault()).ToArray()
    End Function

    ''' <summary>
    ''' The first four keys are the window's size and place, and the five after them are the values
    ''' that the tests compare with Skip(4).
    ''' </summary>
    Private Shared ReadOnly ClosingKeys() As String = {"Width", "Height", "Left", "Top", "Alpha", "LastView", "BKColorR", "BKColorG", "BKColorB"}

    <Fact>
    Public Sub ASecondCopyRefusesToStart()
        Dim folder = CopyProgram()
        Try
            Dim first = Launch(folder)
            ' A second launch from the same folder shows a message titled 提示 and must exit once it
            ' is closed, while the first copy keeps running.
            Dim window = WaitForWindow(MainTitle)
            Dim second = Launch(folder)
            Dim message = WaitForWindow("提示")
            Tool("wmctrl", "-i -c " & message(0))
            Assert.True(second.WaitForExit(15000))
            Assert.False(first.HasExited)
            CloseWindow(window, first)
        Finally
            Remove(folder)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingSavesTheWindowAndTheNextStartRestoresIt()
        Dim folder = CopyProgram()
        Try
            Run(Sub() SaveNote(Path.Combine(folder, "Data", "000A.hrtf"), "one"))
            Run(Sub() SaveNote(Path.Combine(folder, "Data", "001B.hrtf"), "two"))
            IO.File.WriteAllText(Path.Combine(folder, "Setup.ini"), "[ZalraTec]" & vbCrLf & "Alpha=0.7" & vbCrLf & "LastView=1" & vbCrLf & "BKColorR=200" & vbCrLf & "BKColorG=220" & vbCrLf & "BKColorB=240" & vbCrLf)
            Dim program = Launch(folder)
            Dim window = WaitForWindow(MainTitle)
            ' -e 0,100,80,800,600 moves the window to x 100, y 80 and sizes it to 800 by 600 with
            ' default gravity. The place is then read again once the window has settled.
            Tool("wmctrl", "-i -r " & window(0) & " -e 0,100,80,800,600")
            Thread.Sleep(1000)
            Dim moved = WaitForWindow(MainTitle)
            CloseWindow(moved, program)
            Dim saved = Settings(folder, ClosingKeys)
            Assert.Equal({"0.7", "1", "200", "220", "240"}, saved.Skip(4))
            ' 670 is the width written after a reset, as the last test checks, so any other value
            ' shows that the window's own width was saved.
            Assert.NotEqual("670", saved(0))

            program = Launch(folder)
            window = WaitForWindow(MainTitle)
            ' The window manager's frame may shift the restored place by a few pixels.
            Assert.Equal(moved.Skip(4).Take(2), window.Skip(4).Take(2))
            Assert.InRange(CInt(window(2)) - CInt(moved(2)), -30, 30)
            Assert.InRange(CInt(window(3)) - CInt(moved(3)), -30, 30)
            CloseWindow(window, program)
            Dim again = Settings(folder, ClosingKeys)
            ' The second close must write the same size and other values. Left and Top are left
            ' out because the frame can shift them.
            Assert.Equal(saved.Take(2).Concat(saved.Skip(4)), again.Take(2).Concat(again.Skip(4)))
        Finally
            Remove(folder)
        End Try
    End Sub

    <Fact>
    Public Sub RestoringDefaultsMovesTheNotesAsideAndStartsAfresh()
        ' The centre of ToolStripButton16 is measured in the tests' own window at a width of 1000,
        ' the same width that Setup.ini gives the copy below, so xdotool can click that spot in
        ' the copy.
        Dim button As Point
        Run(Sub()
                Dim main = Start("标签1", "")
                main.Width = 1000
                Wait(300)
                Dim bounds = main.ToolStripButton16.Bounds
                button = main.PointToClient(main.ToolStrip1.PointToScreen(New Point(bounds.X + bounds.Width \ 2, bounds.Y + bounds.Height \ 2)))
            End Sub)
        Dim folder = CopyProgram()
        Try
            Run(Sub() SaveNote(Path.Combine(folder, "Data", "000Old.hrtf"), "old"))
            Directory.CreateDirectory(Path.Combine(folder, "Bak"))
            ' Bak already holds an older note. Afterwards it must hold only the note that was just
            ' moved aside.
            IO.File.WriteAllText(Path.Combine(folder, "Bak", "000Older.hrtf"), "{\rtf1 older}")
            IO.File.WriteAllText(Path.Combine(folder, "Setup.ini"), "[ZalraTec]" & vbCrLf & "Width=1000" & vbCrLf & "TopMost=1" & vbCrLf)
            Dim program = Launch(folder)
            Dim window = WaitForWindow(MainTitle)
            Tool("xdotool", String.Format("mousemove --window {0} {1} {2} click 1", window(0), button.X, button.Y))
            Dim question = WaitForWindow("恢复默认")
            ' The question window is brought forward, so that Return goes to it and confirms.
            Tool("wmctrl", "-i -a " & question(0))
            Tool("xdotool", "key Return")
            Assert.True(program.WaitForExit(15000))
            Assert.Equal({"000Old.hrtf"}, Directory.GetFiles(Path.Combine(folder, "Bak")).Select(Function(f) Path.GetFileName(f)))
            ' After the reset Setup.ini is empty.
            Assert.Equal(0, New FileInfo(Path.Combine(folder, "Setup.ini")).Length)

            ' A new main window appears without the test launching one, and its Data folder holds
            ' only a fresh first note.
            window = WaitForWindow(MainTitle)
            Assert.Equal({"000标签1.hrtf"}, Directory.GetFiles(Path.Combine(folder, "Data")).Select(Function(f) Path.GetFileName(f)))
            Tool("wmctrl", "-i -c " & window(0))
            ' Closing writes Setup.ini some time later, so the loop polls for Width every 200 ms
            ' for up to 15 seconds.
            For tries As Integer = 1 To 75
                If Settings(folder, "Width")(0) IsNot Nothing Then Exit For
                Thread.Sleep(200)
            Next
            Assert.Equal("670", Settings(folder, "Width")(0))
            ' The TopMost=1 written before the reset is not written again.
            Assert.Null(Settings(folder, "TopMost")(0))
        Finally
            Remove(folder)
        End Try
    End Sub

End Class
