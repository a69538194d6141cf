' Collects a one-time snapshot of the machine's hardware, network, operating system, domain, disk,
' display and antivirus details into public fields. The constructor does all the work in sequence:
' it queries one WMI class after another and copies properties into fields, then reads Active
' Directory, drive, screen and battery information. Most optional sources are wrapped in Try
' blocks that leave the field at its default when they fail. The two Windows Update properties are
' evaluated fresh on every read, through ServiceManagement, the Windows Update COM API and the
' service controller.
Imports System.Management
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Win32
Imports WUApiLib
Imports System.ServiceProcess

Namespace SystemCheck
Public Class SystemInfo
    'set things up

    Public Approved As Boolean = False


    Public Mac1 As String = ""
    Public Mac2 As String = ""
    Public Mac3 As String = ""
    Public IP1 As String = ""
    Public IP2 As String = ""
    Public DHCPServer As String = ""
    Public DNSDomain As String = ""


    Public ComputerName As String = My.Computer.Name
    Public WindowsDomain As String = ""
    Public DomainRole As Integer = 0

    Public OSversion As String = ""
    Public OSversionMajor As String = ""
    Public OSversionMinor As String = ""
    Public OSversionBuild As String = ""
    Public OSName As String = ""
    Public OSservicePack As String = ""
    Public OSLanguageName As String = My.Computer.Info.InstalledUICulture.EnglishName
    ''' <summary>
    ''' Installed UI language, then current UI language, both lower-case two-letter codes, e.g.
    ''' "en,de".
    ''' </summary>
    Public OSLanguageID As String = My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName.ToLower + "," + System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName.ToLower
    Public OS64bit As Boolean = False

    Public BaseboardName As String = ""
    Public BiosVersion As String = ""

    Public ProductName As String = ""
    Public UUID As String = ""

    Public ProcessorName As String = ""
    Public ProcessorCores As Integer = 1
    Public ProcessorSpeed As Integer = 0
    ''' <summary>
    ''' Bytes divided twice by 1024 gives megabytes, rounded to a whole number, e.g. 8589934592
    ''' bytes gives 8192.
    ''' </summary>
    Public Memory As Int64 = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024

    Public OUname As String = ""

    Public DiskType As String = ""
    Public DiskSize As Integer = 0
    Public DiskFreeSize As Integer = 0
    Public DiskSerial As String = ""
    ''' <summary>
    ''' Filled by the constructor with one entry per ready fixed drive.
    ''' </summary>
    Public Partitions As New List(Of PartitionInfo)

    Public Graphics As String = ""
    Public WEI_CPU As String = "0"
    Public WEI_Graphics As String = "0"
    Public WEI_3DGraphics As String = "0"
    Public WEI_status As Boolean = False

    Public AntivirusName As String = ""
    Public AntivirusState As Integer = 0

    Public Reference As String = ""

    Public ScreenX As Integer = 0
    Public ScreenY As Integer = 0

    Public ClientVersion As Integer = 0

    Public BatteryStatus As BatteryChargeStatus = BatteryChargeStatus.Unknown

    ''' <summary>
    ''' Used only by WindowsUpdateEnabled, to read the start mode of the wuauserv service.
    ''' </summary>
    Private sm As ServiceManagement = New ServiceManagement()

    ''' <summary>
    ''' Sizes are whole gigabytes, rounded when the constructor converts from bytes.
    ''' </summary>
    Public Structure PartitionInfo
        Dim Name As String
        Dim size As Integer
        Dim freespace As Integer
    End Structure


    Public Sub New()

        Mac1 = ""
        Mac2 = ""
        DHCPServer = ""
        DNSDomain = ""
        '////////////////////////////////////////////////////////////////////////
        Dim moClass As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moCollection As ManagementObjectCollection = moClass.GetInstances()
        For Each mo As ManagementObject In moCollection
            If mo("IPEnabled") = True Then
                If mo("IPAddress")(0) <> "0.0.0.0" Then
                    ' Colons are stripped, e.g. 00:1A:2B:3C:4D:5E becomes 001A2B3C4D5E.
                    Dim nmac = mo("MacAddress").ToString.Replace(":", "")
                    ' The first two qualifying adapters fill Mac1/IP1, then Mac2/IP2; later
                    ' adapters still add to DHCPServer and overwrite DNSDomain.
                    If Mac1 = "" Then
                        Mac1 = nmac
                        IP1 = mo("IPAddress")(0)
                    ElseIf Mac2 = "" Then
                        Mac2 = nmac
                        IP2 = mo("IPAddress")(0)
                    End If

                    ' A DHCP server is appended, space-separated, only when its text is not
                    ' already contained in the list, so repeated servers appear once.
                    If InStr(DHCPServer, CStr(mo("DHCPServer"))) = 0 Then
                        If DHCPServer <> "" Then DHCPServer += " "
                        DHCPServer &= mo("DHCPServer")
                    End If


                    ' The last qualifying adapter wins.
                    DNSDomain = mo("DNSDomain")

                End If
            End If
        Next


        moClass.Dispose()
        moCollection.Dispose()

        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_OperatingSystem")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementObject In moCollection
            OSName = mo("Caption")
            ' e.g. "Microsoft Windows 10 Pro" becomes "Windows 10 Pro".
            OSName = OSName.Replace("Microsoft ", "")
            OSversion = mo("Version")
            ' A version such as "10.0.19045" splits into major "10", minor "0" and build "19045";
            ' the code expects at least three dot-separated parts.
            OSversionMajor = OSversion.Split(".")(0)
            OSversionMinor = OSversion.Split(".")(1)
            OSversionBuild = OSversion.Split(".")(2)
            OSservicePack = mo("ServicePackMajorVersion")
        Next

        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_Environment")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementObject In moCollection
            ' Win32_Environment can list the same variable more than once, and the last match sets
            ' OS64bit; amd64 and arm64 count as 64-bit.
            If mo("Name") = "PROCESSOR_ARCHITECTURE" Then
                If mo("VariableValue").tolower = "amd64" Or mo("VariableValue").tolower = "arm64" Then
                    OS64bit = True
                Else
                    OS64bit = False
                End If
            End If
        Next

        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("win32_computersystem")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementBaseObject In moCollection
            WindowsDomain = mo("domain")
            DomainRole = mo("DomainRole")
        Next

        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_BaseBoard")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementBaseObject In moCollection
            BaseboardName = mo("Manufacturer") & " " & mo("Product")
        Next


        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("win32_BIOS")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementBaseObject In moCollection
            BiosVersion = mo("SMBIOSBIOSVersion")
        Next

        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_Processor")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementBaseObject In moCollection
            ProcessorName = mo("Name")
            ' Each pass halves runs of spaces, so three passes shrink a run of up to eight spaces
            ' to one, e.g. 8 to 4 to 2 to 1, before the trim.
            ProcessorName = ProcessorName.Replace("  ", " ")
            ProcessorName = ProcessorName.Replace("  ", " ")
            ProcessorName = ProcessorName.Replace("  ", " ").Trim(" ")
            ' MaxClockSpeed is in MHz; on a machine with several processors the last one listed
            ' sets name, speed and cores.
            ProcessorSpeed = mo("MaxClockSpeed")
            ProcessorCores = mo("NumberOfCores")
        Next


        Try
            Dim adsystem As Object = CreateObject("ADSystemInfo")
            ' The distinguished name is rewritten as a dotted path:
            ' "CN=PC1,OU=Lab,DC=corp,DC=local" loses "CN=PC1", then its prefixes, giving
            ' ",Lab,corp,local", then ".Lab.corp.local", then "Lab.corp.local".
            OUname = adsystem.computername
            Dim names() = Split(adsystem.computername, ",")
            OUname = OUname.Replace(names(0), "")
            OUname = OUname.Replace("OU=", "")
            OUname = OUname.Replace("DC=", "")
            OUname = OUname.Replace("CN=", "")
            OUname = OUname.Replace(",", ".")
            OUname = OUname.TrimStart(".")

        Catch ex As Exception
        End Try


        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_DiskDrive")
        moCollection = moClass.GetInstances()
        For Each mo As ManagementBaseObject In moCollection
            ' Only the disk with index 0 is read; Size in bytes becomes whole gigabytes, and a
            ' failed conversion sets 0.
            If mo("index") = 0 Then
                DiskType = mo("Model")
                Try
                    DiskSize = mo("Size") / 1024 / 1024 / 1024
                Catch ex As Exception
                    DiskSize = 0
                End Try
            End If
        Next
        Dim disks As System.IO.DriveInfo() = DriveInfo.GetDrives()
        For Each di As DriveInfo In disks
            ' Drives that are not ready are skipped, so removable media and absent drives never
            ' reach the conversions; a drive that throws is left out.
            If di.IsReady Then
                If di.DriveType = DriveType.Fixed Then
                    Try
                        Dim np As PartitionInfo
                        np.Name = di.RootDirectory.ToString
                        np.size = di.TotalSize / 1024 / 1024 / 1024
                        np.freespace = di.TotalFreeSpace / 1024 / 1024 / 1024
                        Partitions.Add(np)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Next


        '////////////////////////////////////////////////////////////////////////
        moClass = New ManagementClass("Win32_DisplayConfiguration")
        moCollection = moClass.GetInstances()
        Graphics = ""
        For Each mo As ManagementBaseObject In moCollection
            ' Descriptions are joined with ", ", e.g. two devices give "A, B".
            If Graphics <> "" Then Graphics += ", "
            Graphics &= mo("Description")
        Next
        '////////////////////////////////////////////////////////////////////////


        Try
            moClass = New ManagementClass("Win32_WinSAT")
            moCollection = moClass.GetInstances()
            For Each mo As ManagementBaseObject In moCollection
                WEI_CPU = mo("CPUScore")
                WEI_Graphics = mo("GraphicsScore")
                WEI_3DGraphics = mo("D3DScore")
                ' Status is true only when all three scores are present and nonzero; any query
                ' failure also leaves it false.
                If WEI_CPU = "" Or WEI_CPU = "0" Or WEI_Graphics = "" Or WEI_Graphics = "0" Or WEI_3DGraphics = "" Or WEI_3DGraphics = "0" Then
                    WEI_status = False
                Else
                    WEI_status = True
                End If
            Next
        Catch ex As Exception
            WEI_status = False
        End Try

        Try
            moClass = New ManagementClass("win32_ComputerSystemProduct")
            moCollection = moClass.GetInstances()
            For Each mo As ManagementBaseObject In moCollection
                ProductName = mo("name")
                UUID = mo("UUID")
            Next
        Catch ex As Exception

        End Try

        AntivirusInstalled()

        For Each display As Screen In Screen.AllScreens
            ' Each display is taken with its longer side as width, so a 1080x1920 portrait screen
            ' counts as 1920x1080; the display with the largest long side wins.
            If display.Bounds.Width > display.Bounds.Height Then
                If ScreenX < display.Bounds.Width Then
                    ScreenX = display.Bounds.Width
                    ScreenY = display.Bounds.Height
                End If
            Else
                If ScreenX < display.Bounds.Height Then
                    ScreenX = display.Bounds.Height
                    ScreenY = display.Bounds.Width
                End If
            End If
        Next

        Try
            BatteryStatus = System.Windows.Forms.SystemInformation.PowerStatus.BatteryChargeStatus
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills AntivirusName and AntivirusState from the security center WMI namespace; it is called
    ''' by the constructor and can be called again to refresh.
    ''' </summary>
    Public Sub AntivirusInstalled()

        Dim infoCollection As ManagementObjectCollection = Nothing

        Try
            Dim objWmi As New Management.ManagementObjectSearcher("\\.\root\SecurityCenter2", "SELECT * FROM AntivirusProduct")
            infoCollection = objWmi.Get()
        Catch ex As Exception

        End Try


        ' The older SecurityCenter namespace is tried only when the SecurityCenter2 query threw
        ' and left the collection Nothing.
        If IsNothing(infoCollection) Then
            Try
                Dim objWmi As New Management.ManagementObjectSearcher("\\.\root\SecurityCenter", "SELECT * FROM AntivirusProduct")
                infoCollection = objWmi.Get()
            Catch ex As Exception

            End Try
        End If


        If Not IsNothing(infoCollection) Then


            Try
                ' With several products installed the last one listed wins; a productstate value
                ' that cannot be converted sets the state to 0.
                For Each info As ManagementBaseObject In infoCollection
                    AntivirusName = info("displayName")
                    Try
                        AntivirusState = info("productstate")
                    Catch ex As Exception
                        AntivirusState = 0
                    End Try

                Next
            Catch ex As Exception

            End Try


        End If

    End Sub


    ''' <summary>
    ''' False when the wuauserv start mode is Disabled; otherwise the Windows Update COM API's
    ''' ServiceEnabled decides, and any exception yields false.
    ''' </summary>
    Public ReadOnly Property WindowsUpdateEnabled() As Boolean
        Get

            Try
                If sm.GetStartMode("wuauserv") = ServiceManagement.ServiceStartMode.Disabled Then
                    Return False
                End If
                Dim aue As AutomaticUpdates = New AutomaticUpdatesClass()
                If aue.ServiceEnabled Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' True only when wuauserv exists and is running; a missing service throws and yields false.
    ''' </summary>
    Public ReadOnly Property WindowsUpdateServiceEnabled() As Boolean
        Get
            Try


                Using controller As ServiceController = New ServiceController("wuauserv")
                    If controller.Status <> ServiceControllerStatus.Running Then
                        Return False
                    End If
                End Using


            Catch ex As Exception
                Return False
            End Try
            Return True
        End Get
    End Property

End Class
End Namespace
