' Declares managed types that let .NET code create and call the Windows Update Agent's automatic
' updates COM object. The enums carry the numeric values that cross the COM boundary, so a
' member's value, not its name, is what the COM side sees. AutomaticUpdatesClass is a ComImport
' class: creating it with New activates the COM object named by its Guid, and each member is
' routed by the runtime to the matching COM member, using the DispId shown, rather than running a
' .NET body. SystemInfo creates one to read ServiceEnabled.
Imports System
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace WUApiLib
    ''' <summary>
    ''' Values are powers of two so they can be combined with Or, e.g. asfAllowPendingRegistration
    ''' Or asfRegisterServiceWithAU gives 5.
    ''' </summary>
    <ComVisible(True)>
    Public Enum AddServiceFlag
        asfAllowPendingRegistration = 1
        asfAllowOnlineRegistration = 2
        asfRegisterServiceWithAU = 4
    End Enum

    <ComVisible(True)>
    Public Enum AutoDownloadMode
        ''' <summary>
        ''' These numbers, not the names, are what COM receives and returns for a download mode.
        ''' </summary>
        adLetWindowsUpdateDecide = 0
        adNeverAutoDownload = 1
        adAlwaysAutoDownload = 2
    End Enum

    <ComVisible(True)>
    Public Enum AutoSelectionMode
        ''' <summary>
        ''' As with the other enums, the COM side sees only these integer values.
        ''' </summary>
        asLetWindowsUpdateDecide = 0
        asAutoSelectIfDownloaded = 1
        asNeverAutoSelect = 2
        asAlwaysAutoSelect = 3
    End Enum

    <Guid("BFE18E9C-6D87-4450-B37C-E02F0B373803")>
    <ClassInterface(ClassInterfaceType.None)>
    <ComImport()>
    <TypeLibType(TypeLibTypeFlags.FCanCreate)>
    <ComVisible(True)>
    Partial Public Class AutomaticUpdatesClass
        Implements IAutomaticUpdates2, AutomaticUpdates

        ''' <summary>
        ''' The empty body never runs: InternalCall on a ComImport class sends the call to the COM
        ''' object.
        ''' </summary>
        <MethodImpl(MethodImplOptions.InternalCall)>
        <DispId(1610743809)>
        Public Overridable Sub DetectNow() Implements IAutomaticUpdates2.DetectNow, IAutomaticUpdates.DetectNow

        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)>
        <DispId(1610743815)>
        Public Overridable Sub EnableService() Implements IAutomaticUpdates2.EnableService, IAutomaticUpdates.EnableService

        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)>
        <DispId(1610743810)>
        Public Overridable Sub Pause() Implements IAutomaticUpdates2.Pause, IAutomaticUpdates.Pause

        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)>
        <DispId(1610743811)>
        Public Overridable Sub [Resume]() Implements IAutomaticUpdates2.[Resume], IAutomaticUpdates.[Resume]

        End Sub
        <MethodImpl(MethodImplOptions.InternalCall)>
        <DispId(1610743812)>
        Public Overridable Sub ShowSettingsDialog() Implements IAutomaticUpdates2.ShowSettingsDialog, IAutomaticUpdates.ShowSettingsDialog

        End Sub
        ''' <summary>
        ''' Results is implemented only for IAutomaticUpdates2, unlike the members above it, which
        ''' serve both interfaces.
        ''' </summary>
        <DispId(1610809345)>
        Public Overridable ReadOnly Property Results As <MarshalAs(UnmanagedType.Interface)> IAutomaticUpdatesResults Implements IAutomaticUpdates2.Results
            <MethodImpl(MethodImplOptions.InternalCall)>
            <DispId(1610809345)>
            Get
            End Get
        End Property
        ''' <summary>
        ''' SystemInfo.WindowsUpdateEnabled reads this value after confirming that the wuauserv
        ''' start mode is not Disabled.
        ''' </summary>
        <DispId(1610743814)>
        Public Overridable ReadOnly Property ServiceEnabled As Boolean Implements IAutomaticUpdates2.ServiceEnabled, IAutomaticUpdates.ServiceEnabled
            <MethodImpl(MethodImplOptions.InternalCall)>
            <DispId(1610743814)>
            Get
            End Get
        End Property
        ''' <summary>
        ''' Returns the COM settings object as an interface; the getter body is empty for the same
        ''' InternalCall reason.
        ''' </summary>
        <DispId(1610743813)>
        Public Overridable ReadOnly Property Settings As <MarshalAs(UnmanagedType.Interface)> IAutomaticUpdatesSettings Implements IAutomaticUpdates2.Settings, IAutomaticUpdates.Settings
            <MethodImpl(MethodImplOptions.InternalCall)>
            <DispId(1610743813)>
            Get
            End Get
        End Property

    End Class

    <ComVisible(True)>
    Public Enum AutomaticUpdatesNotificationLevel
        ''' <summary>
        ''' Numbers match the COM notification levels, from not configured (0) up to scheduled
        ''' installation (4).
        ''' </summary>
        aunlNotConfigured = 0
        aunlDisabled = 1
        aunlNotifyBeforeDownload = 2
        aunlNotifyBeforeInstallation = 3
        aunlScheduledInstallation = 4
    End Enum

End Namespace
