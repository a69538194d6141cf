' Stand-in for Windows' cmd.exe and WinSAT: "/c winsat formal" assesses the stand-in machine. Its
' machine file's [WinSAT] section holds the scores that an assessment of it gives, and they are
' written as its Win32_WinSAT instance.
Namespace WindowsHost
Module Cmd

    Function Main(args As String()) As Integer
        Dim command As String = String.Join(" ", args)
        If command.ToLower() <> "/c winsat formal" Then
            Console.Error.WriteLine("'" & command & "' is not a command this stand-in runs")
            Return 1
        End If
        Dim machine As New MachineFile()
        Dim assessment As List(Of MachineFile.Section) = machine.Instances("WinSAT")
        If assessment.Count = 0 Then
            Console.Error.WriteLine("The formal assessment failed: the machine file has no [WinSAT] section")
            Return 1
        End If
        machine.ReplaceInstances("Win32_WinSAT", assessment(0).Values)
        Return 0
    End Function

End Module
End Namespace
