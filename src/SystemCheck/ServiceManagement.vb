' Reads and changes the startup mode of a Windows service through WMI, by binding a
' ManagementObject to the Win32_Service instance whose Name matches the given name. GetStartMode
' maps the StartMode text that WMI reports onto ServiceStartMode. SetStartMode sends the enum
' member's name to ChangeStartMode and turns the numeric result into ReturnValue. Each method
' creates and disposes its own WMI objects, so they share no state and can be called in any order;
' WMI errors reach the caller unchanged.
Imports System
Imports System.Management

Namespace SystemCheck
Public Class ServiceManagement

    '------------------------------------------------------------------------------
    ' GetStartMode     - returns Service Startup Mode
    '------------------------------------------------------------------------------
    Public Shared Function GetStartMode(serviceName As String) As ServiceStartMode
        Dim mo As ManagementObject = Nothing

        Try
            ' The path selects one instance by its key, e.g. serviceName wuauserv gives
            ' Win32_Service.Name="wuauserv".
            Dim objPath As String = String.Format("Win32_Service.Name=""{0}""", serviceName)
            mo = New ManagementObject(objPath)
            Dim startModeString As String = mo.GetPropertyValue("StartMode").ToString()

            ' Disabled is the fallback, so any StartMode text not matched below is reported as
            ' Disabled rather than raising an error.
            Dim startMode As ServiceStartMode = ServiceStartMode.Disabled

            Select Case startModeString
                Case "Boot"
                    startMode = ServiceStartMode.Boot
                Case "System"
                    startMode = ServiceStartMode.System
                ' WMI reports automatic start as "Auto", not the enum name "Automatic", so the
                ' text is matched case by case rather than parsed with Enum.Parse.
                Case "Auto"
                    startMode = ServiceStartMode.Automatic
                Case "Manual"
                    startMode = ServiceStartMode.Manual
                Case "Disabled"
                    startMode = ServiceStartMode.Disabled
            End Select

            Return startMode

        Catch
            ' Rethrowing keeps the original exception and stack trace, and the Finally block still
            ' disposes the WMI object.
            Throw
        Finally
            If mo IsNot Nothing Then
                mo.Dispose()
            End If
        End Try
    End Function

    '------------------------------------------------------------------------------
    ' SetStartMode     - set Service Startup Mode
    '------------------------------------------------------------------------------
    Public Shared Function SetStartMode(serviceName As String, startMode As ServiceStartMode) As ReturnValue
        Dim mo As ManagementObject = Nothing
        Dim inParameters As ManagementBaseObject = Nothing
        Dim outParameters As ManagementBaseObject = Nothing

        Try

            Dim objPath As String = String.Format("Win32_Service.Name=""{0}""", serviceName)
            mo = New ManagementObject(objPath)

            ' Obtain in-parameters for the method
            inParameters = mo.GetMethodParameters("ChangeStartMode")
            ' The enum member name is sent as the mode text, e.g. ServiceStartMode.Automatic
            ' becomes "Automatic", which is the spelling ChangeStartMode accepts.
            inParameters("StartMode") = startMode.ToString()

            ' Execute the method and obtain the return values.
            outParameters = mo.InvokeMethod("ChangeStartMode", inParameters, Nothing)

            ' ReturnValue comes back as a number; its text, e.g. "2", parses to AccessDenied, and
            ' a number outside 0 to 25 still parses, to an unnamed ReturnValue, without error.
            Dim result As ReturnValue = CType([Enum].Parse(GetType(ReturnValue), outParameters("ReturnValue").ToString()), ReturnValue)

            Return result

        Catch
            Throw
        Finally
            ' Each object is checked for Nothing because an exception can occur before later
            ' objects are assigned.
            If inParameters IsNot Nothing Then
                inParameters.Dispose()
            End If

            If outParameters IsNot Nothing Then
                outParameters.Dispose()
            End If

            If mo IsNot Nothing Then
                mo.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Return values for service control methods
    ''' </summary>
    Public Enum ReturnValue
        ''' <summary>
        ''' The numbers match the return codes of the WMI service control methods, which lets
        ''' SetStartMode parse the result straight into this enum.
        ''' </summary>
        Success = 0
        NotSupported = 1
        AccessDenied = 2
        DependentServicesRunning = 3
        InvalidServiceControl = 4
        ServiceCannotAcceptControl = 5
        ServiceNotActive = 6
        ServiceRequestTimeout = 7
        UnknownFailure = 8
        PathNotFound = 9
        ServiceAlreadyRunning = 10
        ServiceDatabaseLocked = 11
        ServiceDependencyDeleted = 12
        ServiceDependencyFailure = 13
        ServiceDisabled = 14
        ServiceLogonFailure = 15
        ServiceMarkedForDeletion = 16
        ServiceNoThread = 17
        StatusCircularDependency = 18
        StatusDuplicateName = 19
        StatusInvalidName = 20
        StatusInvalidParameter = 21
        StatusInvalidServiceAccount = 22
        StatusServiceExists = 23
        ServiceAlreadyPaused = 24
        ServiceNotFound = 25
    End Enum

    ''' <summary>
    ''' Services startup modes
    ''' </summary>
    Public Enum ServiceStartMode
        ''' <summary>
        ''' SetStartMode relies only on these member names; GetStartMode picks members by matching
        ''' strings, so the numbers are not sent to WMI.
        ''' </summary>
        Boot = 0
        System = 1
        Automatic = 2
        Manual = 3
        Disabled = 4
    End Enum

End Class
End Namespace
