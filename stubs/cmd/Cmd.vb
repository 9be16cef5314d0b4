' Stand-in for Windows' cmd.exe: given /k "program" arguments, it runs the program with those
' arguments on this console and waits for it to end.
Module Cmd
    Sub Main(ByVal args As String())
        Dim proc As Process = New Process()
        proc.StartInfo.FileName = args(1)
        proc.StartInfo.Arguments = String.Join(" ", args.Skip(2).Select(Function(a) If(a.Contains(" "), Chr(34) & a & Chr(34), a)))
        proc.StartInfo.UseShellExecute = False
        proc.Start()
        proc.WaitForExit()
    End Sub
End Module
