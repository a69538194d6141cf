' Stand-in for Active Directory's ADSystemInfo COM class: ComputerName is the distinguished name
' in the machine file's [ADSystemInfo] section. With no such section the machine is off a domain,
' and reading it throws.
Imports System.Runtime.InteropServices

Namespace WindowsHost
<ProgId("ADSystemInfo")>
Public Class ADSystemInfo

    Public ReadOnly Property ComputerName As String
        Get
            Dim domain As List(Of MachineFile.Section) = New MachineFile().Instances("ADSystemInfo")
            If domain.Count = 0 Then
                Throw New COMException("The specified domain either does not exist or could not be contacted.")
            End If
            Return domain(0).Values("ComputerName")
        End Get
    End Property

End Class
End Namespace
