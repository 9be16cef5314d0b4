' Stand-in for the suite's "Add Features.exe" and "Remove Features.exe", built under both names:
' it sets Installed on every program under HKLM\Software\DRABETEC\Toolbox, to 1 as Add Features
' and to 0 as Remove Features, and prints what it changed.
Module Features
    Sub Main()
        Dim installed As Integer = If(Reflection.Assembly.GetEntryAssembly().GetName().Name = "Add Features", 1, 0)
        Dim toolbox As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\DRABETEC\Toolbox")
        For Each prog As String In toolbox.GetSubKeyNames()
            Dim key As RegistryKey = toolbox.OpenSubKey(prog, True)
            key.SetValue("Installed", installed, RegistryValueKind.DWord)
            key.Close()
            Console.WriteLine("{0}: Installed = {1}", prog, installed)
        Next
    End Sub
End Module
