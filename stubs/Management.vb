' Stand-in for Windows' WMI (System.Management): every class is served from the instances of the
' machine file (WindowsHost.MachineFile), and Win32_Service's ChangeStartMode writes back to it.
Imports System.Text.RegularExpressions
Imports WindowsHost

Namespace System.Management
Public Class ManagementBaseObject
    Implements IDisposable

    Protected ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New()
    End Sub

    Protected Sub Fill(instance As MachineFile.Section)
        For Each pair As KeyValuePair(Of String, String) In instance.Values
            Properties(pair.Key) = MachineFile.Typed(pair.Value)
        Next
    End Sub

    ''' <summary>
    ''' A property the instance doesn't hold reads as Nothing, as a null WMI value does.
    ''' </summary>
    Default Public Property Item(propertyName As String) As Object
        Get
            Return GetPropertyValue(propertyName)
        End Get
        Set(value As Object)
            Properties(propertyName) = value
        End Set
    End Property

    Public Function GetPropertyValue(propertyName As String) As Object
        Dim value As Object = Nothing
        Properties.TryGetValue(propertyName, value)
        Return value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class ManagementObject
    Inherits ManagementBaseObject

    Private ReadOnly machine As MachineFile
    Private ReadOnly instance As MachineFile.Section

    Friend Sub New(machine As MachineFile, instance As MachineFile.Section)
        Me.machine = machine
        Me.instance = instance
        Fill(instance)
    End Sub

    ''' <summary>
    ''' A key path such as Win32_Service.Name="wuauserv". With no such instance it throws, as WMI
    ''' does.
    ''' </summary>
    Public Sub New(path As String)
        Dim key As Match = Regex.Match(path, "^(\w+)\.(\w+)=""(.*)""$")
        machine = New MachineFile()
        instance = machine.Find(key.Groups(1).Value, key.Groups(2).Value, key.Groups(3).Value)
        If instance Is Nothing Then Throw New InvalidOperationException("Not found")
        Fill(instance)
    End Sub

    Public Function GetMethodParameters(methodName As String) As ManagementBaseObject
        Return New ManagementBaseObject()
    End Function

    ''' <summary>
    ''' ChangeStartMode takes the mode names that WMI takes and stores Automatic as WMI reports it,
    ''' Auto. Any other mode answers 21, an invalid parameter.
    ''' </summary>
    Public Function InvokeMethod(methodName As String, inParameters As ManagementBaseObject, options As Object) As ManagementBaseObject
        If methodName <> "ChangeStartMode" Then Throw New NotSupportedException(methodName)
        Dim outParameters As New ManagementBaseObject()
        Dim startMode As String = CStr(inParameters("StartMode"))
        If Array.IndexOf({"Boot", "System", "Automatic", "Manual", "Disabled"}, startMode) < 0 Then
            outParameters("ReturnValue") = 21
            Return outParameters
        End If
        If startMode = "Automatic" Then startMode = "Auto"
        machine.SetValue(instance, "StartMode", startMode)
        Properties("StartMode") = startMode
        outParameters("ReturnValue") = 0
        Return outParameters
    End Function

End Class

Public Class ManagementObjectCollection
    Implements IEnumerable, IDisposable

    Private ReadOnly objects As New List(Of ManagementObject)

    ''' <summary>
    ''' With no machine file the query throws, as it does while the WMI service is stopped.
    ''' </summary>
    Friend Sub New(className As String)
        Dim machine As New MachineFile()
        For Each instance As MachineFile.Section In machine.Instances(className)
            objects.Add(New ManagementObject(machine, instance))
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return objects.GetEnumerator()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class ManagementClass
    Implements IDisposable

    Private ReadOnly className As String

    Public Sub New(path As String)
        className = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Return New ManagementObjectCollection(className)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class ManagementObjectSearcher

    Private ReadOnly className As String

    ''' <summary>
    ''' Serves the class named after FROM in "SELECT * FROM X", in any scope.
    ''' </summary>
    Public Sub New(scope As String, queryString As String)
        className = Regex.Match(queryString, "FROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        Return New ManagementObjectCollection(className)
    End Function

End Class
End Namespace
