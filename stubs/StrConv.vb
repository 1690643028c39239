' Stand-in for one member of Mono's Visual Basic runtime, compiled into the program only off
' Windows: StrConv to simplified or traditional Chinese, which Mono's StrConv refuses with
' PlatformNotSupportedException. It hands the text to opencc (t2s.json, s2t.json). Form1's
' unqualified StrConv calls find it before the imported Microsoft.VisualBasic one.
Module StrConvStub

    Public Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv) As String
        Dim opencc As New Process
        opencc.StartInfo.FileName = "opencc"
        opencc.StartInfo.Arguments = "-c " & If(Conversion = VbStrConv.SimplifiedChinese, "t2s.json", "s2t.json")
        opencc.StartInfo.UseShellExecute = False
        opencc.StartInfo.RedirectStandardInput = True
        opencc.StartInfo.RedirectStandardOutput = True
        opencc.StartInfo.StandardOutputEncoding = System.Text.Encoding.UTF8
        opencc.Start()
        Dim text() As Byte = New System.Text.UTF8Encoding(False).GetBytes(str)
        opencc.StandardInput.BaseStream.Write(text, 0, text.Length)
        opencc.StandardInput.Close()
        StrConv = opencc.StandardOutput.ReadToEnd()
        opencc.WaitForExit()
    End Function

End Module
