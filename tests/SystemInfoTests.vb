Imports System.IO
Imports Xunit

Namespace SystemCheck.Tests
Public Class SystemInfoTests

    <Fact>
    Public Sub GathersTheMachineFacts()
        ' UseMachine only writes the machine file, so SystemInfo is read without starting the
        ' form. The two appended adapters carry IPAddress as {…}, which MachineFile.Typed returns
        ' as a String array.
        Program.UseMachine(Program.Sample & "
[Win32_NetworkAdapterConfiguration]
IPEnabled=True
IPAddress={10.0.0.7}
MacAddress=00:1A:2B:3C:4D:5F
DHCPServer=10.0.0.1
DNSDomain=lab.local

[Win32_NetworkAdapterConfiguration]
IPEnabled=True
IPAddress={10.0.0.8}
MacAddress=00:1A:2B:3C:4D:60
DHCPServer=192.168.1.1
")
        Dim si As New SystemInfo()
        ' The MAC is expected without colons. It comes from the sample, because the appended
        ' adapters end in 5F and 60.
        Assert.Equal("001A2B3C4D5E", si.Mac1)
        Assert.Equal("10.0.0.7", si.IP2)
        ' The expected value lists the appended DHCP servers last adapter first, separated by a
        ' space.
        Assert.Equal("192.168.1.1 10.0.0.1", si.DHCPServer)
        Assert.Equal("Sales.corp.local", si.OUname)
        Assert.Equal("Intel(R) Core(TM) i5-8250U CPU @ 1.60GHz", si.ProcessorName)
        Assert.Equal(466, si.DiskSize)
        Assert.True(si.OS64bit)
    End Sub

    <Fact>
    Public Sub OffADomainTheOUNameStaysEmpty()
        ' Without an [ADSystemInfo] section, ADSystemInfo.ComputerName throws a COMException, and
        ' SystemInfo must still give an empty OUname.
        Program.UseMachine(Program.Sample.Replace("[ADSystemInfo]", "[NoDomain]"))
        Assert.Equal("", New SystemInfo().OUname)
    End Sub

    ''' <summary>
    ''' Renaming the service to bits means wuauserv is no longer found by name, which must read as
    ''' not enabled.
    ''' </summary>
    <Theory>
    <InlineData("State=Running", "State=Running", True)>
    <InlineData("State=Running", "State=Stopped", False)>
    <InlineData("Name=wuauserv", "Name=bits", False)>
    Public Sub WindowsUpdateServiceEnabledOnlyWhileItRuns(sampleLine As String, line As String, enabled As Boolean)
        Program.UseMachine(Program.Sample.Replace(sampleLine, line))
        Assert.Equal(enabled, New SystemInfo().WindowsUpdateServiceEnabled)
    End Sub

    ''' <summary>
    ''' SetStartMode goes through ManagementObject.InvokeMethod, which writes StartMode back to the
    ''' machine file. Automatic is stored as Auto, yet GetStartMode must still return Automatic.
    ''' </summary>
    <Fact>
    Public Sub SetStartModeChangesTheServiceThroughWMI()
        Dim machineFile As String = Program.UseMachine(Program.Sample)
        Assert.Equal(ServiceManagement.ReturnValue.Success, ServiceManagement.SetStartMode("wuauserv", ServiceManagement.ServiceStartMode.Disabled))
        Assert.Equal(ServiceManagement.ServiceStartMode.Disabled, ServiceManagement.GetStartMode("wuauserv"))
        Assert.Equal(ServiceManagement.ReturnValue.Success, ServiceManagement.SetStartMode("wuauserv", ServiceManagement.ServiceStartMode.Automatic))
        Assert.Equal(ServiceManagement.ServiceStartMode.Automatic, ServiceManagement.GetStartMode("wuauserv"))
        Assert.Contains("StartMode=Auto", File.ReadAllLines(machineFile))
        Assert.Equal(ServiceManagement.ReturnValue.StatusInvalidParameter, ServiceManagement.SetStartMode("wuauserv", CType(9, ServiceManagement.ServiceStartMode)))
    End Sub

End Class
End Namespace
