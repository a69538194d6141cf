' Stand-in for Windows' service manager (System.ServiceProcess): a service's status is the State
' of its Win32_Service instance in the machine file (WindowsHost.MachineFile).
Imports WindowsHost

Namespace System.ServiceProcess
Public Enum ServiceControllerStatus
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
    ContinuePending = 5
    PausePending = 6
    Paused = 7
End Enum

Public Class ServiceController
    Implements IDisposable

    Private ReadOnly serviceName As String

    Public Sub New(name As String)
        serviceName = name
    End Sub

    ''' <summary>
    ''' WMI's states such as "Start Pending" name the same status without the space.
    ''' </summary>
    Public ReadOnly Property Status As ServiceControllerStatus
        Get
            Dim service As MachineFile.Section = New MachineFile().Find("Win32_Service", "Name", serviceName)
            If service Is Nothing Then
                Throw New InvalidOperationException("Service " & serviceName & " was not found on computer '.'.")
            End If
            Return [Enum].Parse(GetType(ServiceControllerStatus), service.Values("State").Replace(" ", ""), True)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
End Namespace
