Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace WUApiLib
''' <summary>
''' Declaring AutomaticUpdatesClass as the CoClass lets Visual Basic code write New
''' AutomaticUpdates(), which creates that class and returns it typed as this interface. The Guid
''' matches IAutomaticUpdates2, so the object is queried for that interface and every member comes
''' from the IAutomaticUpdates2 layout.
''' </summary>
<ComImport(), Guid("4A2F5C31-CFD9-410E-B7FB-29A653973A0F"), CoClass(GetType(AutomaticUpdatesClass)), ComVisible(True)> Public Interface AutomaticUpdates
    Inherits IAutomaticUpdates2
End Interface

''' <summary>
''' No member is 0, so a variable of this type that was never assigned holds 0 and matches no named
''' value. Set it explicitly before passing it to CheckPermission.
''' </summary>
<ComVisible(True)> Public Enum AutomaticUpdatesUserType
    auutCurrentUser = 1
    auutLocalAdministrator = 2
End Enum

''' <summary>
''' CheckPermission in IAutomaticUpdatesSettings3 takes this enum as its second argument and
''' receives the plain integer. Keep the numbers stable even when members are renamed.
''' </summary>
<ComVisible(True)> Public Enum AutomaticUpdatesPermissionType
    ''' <summary>
    ''' Later members follow on from 1 and take 2 through 5. Inserting a name here renumbers every
    ''' member after it.
    ''' </summary>
    auptSetNotificationLevel = 1
    auptDisableAutomaticUpdates
    auptSetIncludeRecommendedUpdates
    auptSetFeaturedUpdatesEnabled
    auptSetNonAdministratorsElevated
End Enum

''' <summary>
''' ScheduledInstallationDay in IAutomaticUpdatesSettings3 reads and writes this type, and the COM
''' side sees only the integer behind each name.
''' </summary>
<ComVisible(True)> Public Enum AutomaticUpdatesScheduledInstallationDay
    ''' <summary>
    ''' Values count up from 0, so EveryDay is 0 and EverySunday through EverySaturday are 1 through
    ''' 7.
    ''' </summary>
    ausidEveryDay
    ausidEverySunday
    ausidEveryMonday
    ausidEveryTuesday
    ausidEveryWednesday
    ausidEveryThursday
    ausidEveryFriday
    ausidEverySaturday
End Enum

''' <summary>
''' The values cross COM as integers, so reordering these names changes what each number means to
''' the caller.
''' </summary>
<ComVisible(True)> Public Enum DeploymentAction
    ''' <summary>
    ''' No start value is given, so daNone is 0 and daOptionalInstallation is 4.
    ''' </summary>
    daNone
    daInstallation
    daUninstallation
    daDetection
    daOptionalInstallation
End Enum

''' <summary>
''' Numbering starts at 1, so 0 has no name here. A zero-initialized field of this type prints as 0
''' rather than as a phase.
''' </summary>
<ComVisible(True)> Public Enum DownloadPhase
    dphInitializing = 1
    dphDownloading
    dphVerifying
End Enum

''' <summary>
''' dpLow is 1 and the rest follow, so dpExtraHigh is 4.
''' </summary>
<ComVisible(True)> Public Enum DownloadPriority
    dpLow = 1
    dpNormal
    dpHigh
    dpExtraHigh
End Enum

''' <summary>
''' The DispIds run from 1610743809 up by one in declaration order, and late-bound calls are
''' dispatched by these numbers. The vtable follows the order of declaration, so members must not be
''' reordered. Only the Subs carry MethodImpl InternalCall, because properties have no method body
''' to mark.
''' </summary>
<ComImport(), TypeLibType(4288S), Guid("673425BF-C082-4C7C-BDFD-569464B8E0CE"), ComVisible(True)> Public Interface IAutomaticUpdates
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)> Sub DetectNow()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)> Sub Pause()
    ''' <summary>
    ''' Brackets let Resume, a Visual Basic keyword, be used as the member name.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Sub [Resume]()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Sub ShowSettingsDialog()
    ''' <summary>
    ''' IAutomaticUpdatesSettings declares no members. To read or change settings, cast the result
    ''' to IAutomaticUpdatesSettings3, which makes the runtime query the COM object for that
    ''' interface.
    ''' </summary>
    <DispId(1610743813)> ReadOnly Property Settings As <MarshalAs(UnmanagedType.Interface)> IAutomaticUpdatesSettings
    <DispId(1610743814)> ReadOnly Property ServiceEnabled As Boolean
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Sub EnableService()
End Interface

''' <summary>
''' The Guid is the same as on AutomaticUpdates, which makes this the interface the AutomaticUpdates
''' coclass type resolves to.
''' </summary>
<ComImport(), TypeLibType(4304S), Guid("4A2F5C31-CFD9-410E-B7FB-29A653973A0F"), ComVisible(True)> Public Interface IAutomaticUpdates2
    Inherits IAutomaticUpdates
    ''' <summary>
    ''' Interop builds the vtable from this interface's own declarations only, so the inherited
    ''' members are repeated here in base order ahead of Results. Reordering or dropping any of them
    ''' shifts every later slot.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)> Shadows Sub DetectNow()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)> Shadows Sub Pause()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Shadows Sub [Resume]()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Shadows Sub ShowSettingsDialog()
    <DispId(1610743813)> Shadows ReadOnly Property Settings As <MarshalAs(UnmanagedType.Interface)> IAutomaticUpdatesSettings
    <DispId(1610743814)> Shadows ReadOnly Property ServiceEnabled As Boolean
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Shadows Sub EnableService()
    ''' <summary>
    ''' Results takes a DispId 65536 above the inherited block, the same jump that separates the
    ''' inherited members from those added in IAutomaticUpdatesSettings3.
    ''' </summary>
    <DispId(1610809345)> ReadOnly Property Results As <MarshalAs(UnmanagedType.Interface)> IAutomaticUpdatesResults
End Interface

<ComImport(), TypeLibType(4288S), Guid("E7A4D634-7942-4DD9-A111-82228BA33901"), ComVisible(True)> Public Interface IAutomaticUpdatesResults
    ''' <summary>
    ''' Both dates arrive as a VARIANT boxed into Object, so callers must test its type before
    ''' converting to Date.
    ''' </summary>
    <DispId(1610743809)> ReadOnly Property LastSearchSuccessDate As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(1610743810)> ReadOnly Property LastInstallationSuccessDate As <MarshalAs(UnmanagedType.Struct)> Object
End Interface

''' <summary>
''' The interface is left empty and serves only as the declared type of IAutomaticUpdates.Settings
''' and as a base. Its members are reached through IAutomaticUpdatesSettings3.
''' </summary>
<ComImport(), Guid("2EE48F22-AF3C-405F-8970-F71BE12EE9A2"), TypeLibType(4288S), ComVisible(True)> Public Interface IAutomaticUpdatesSettings
End Interface

''' <summary>
''' This interface is also empty, so IncludeRecommendedUpdates and CheckPermission appear only as
''' the redeclarations in IAutomaticUpdatesSettings3. Their DispIds there start at 1610809345.
''' </summary>
<ComImport(), Guid("6ABC136A-C3CA-4384-8171-CB2B1E59B8DC"), TypeLibType(4288S), ComVisible(True)> Public Interface IAutomaticUpdatesSettings2
    Inherits IAutomaticUpdatesSettings
End Interface

<ComImport(), Guid("B587F5C3-F57E-485F-BBF5-0D181C5CD0DC"), TypeLibType(4288S), ComVisible(True)> Public Interface IAutomaticUpdatesSettings3
    Inherits IAutomaticUpdatesSettings2
    ''' <summary>
    ''' As in IAutomaticUpdates2, the inherited settings members are redeclared in base order, and
    ''' only the last two members are new to this interface.
    ''' </summary>
    <DispId(1610743809), ComAliasName("WUApiLib.AutomaticUpdatesNotificationLevel")> Shadows Property NotificationLevel As <ComAliasName("WUApiLib.AutomaticUpdatesNotificationLevel")> AutomaticUpdatesNotificationLevel
    ''' <summary>
    ''' ReadOnly is a keyword, so the brackets are needed to use it as a property name.
    ''' </summary>
    <DispId(1610743810)> Shadows ReadOnly Property [ReadOnly] As Boolean
    <DispId(1610743811)> Shadows ReadOnly Property Required As Boolean
    <ComAliasName("WUApiLib.AutomaticUpdatesScheduledInstallationDay"), DispId(1610743812)> Shadows Property ScheduledInstallationDay As <ComAliasName("WUApiLib.AutomaticUpdatesScheduledInstallationDay")> AutomaticUpdatesScheduledInstallationDay
    <DispId(1610743813)> Shadows Property ScheduledInstallationTime As Integer
    ''' <summary>
    ''' Refresh and Save have no arguments and return nothing, so any failure from the COM side
    ''' comes back to .NET callers as an exception, not as a return value.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Shadows Sub Refresh()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Shadows Sub Save()
    <DispId(1610809345)> Shadows Property IncludeRecommendedUpdates As Boolean
    ''' <summary>
    ''' Each ComAliasName keeps the type library's enum name on the parameter. The [In] marks mean
    ''' the two integers only travel to the COM object. The answer comes back solely as the Boolean.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)> Shadows Function CheckPermission(<[In], ComAliasName("WUApiLib.AutomaticUpdatesUserType")> userType As AutomaticUpdatesUserType, <[In], ComAliasName("WUApiLib.AutomaticUpdatesPermissionType")> permissionType As AutomaticUpdatesPermissionType) As Boolean
    ''' <summary>
    ''' These two properties start a third DispId block, 65536 above the 1610809345 block, which
    ''' marks them as the members new to this interface.
    ''' </summary>
    <DispId(1610874881)> Property NonAdministratorsElevated As Boolean
    <DispId(1610874882)> Property FeaturedUpdatesEnabled As Boolean
End Interface

''' <summary>
''' Name sits on DispId 0 and is marked as the default member, so late-bound default access to a
''' category yields its name.
''' </summary>
<ComImport(), Guid("81DDC1B8-9D35-47A6-B471-5B80F519223B"), DefaultMember("Name"), TypeLibType(4288S), ComVisible(True)> Public Interface ICategory
    <DispId(0)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1610743809)> ReadOnly Property CategoryID As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Children returns a collection of ICategory, and Parent at DispId 1610743814 points back up.
    ''' Code can therefore walk the category tree in either direction.
    ''' </summary>
    <DispId(1610743810)> ReadOnly Property Children As <MarshalAs(UnmanagedType.Interface)> ICategoryCollection
    <DispId(1610743811)> ReadOnly Property Description As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1610743812)> ReadOnly Property Image As <MarshalAs(UnmanagedType.Interface)> IImageInformation
    <DispId(1610743813)> ReadOnly Property Order As Integer
    <DispId(1610743814)> ReadOnly Property Parent As <MarshalAs(UnmanagedType.Interface)> ICategory
    <DispId(1610743815)> ReadOnly Property Type As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' The declared type is the UpdateCollection coclass interface, so the result can be passed
    ''' straight to anything expecting UpdateCollection without a cast.
    ''' </summary>
    <DispId(1610743816)> ReadOnly Property Updates As <MarshalAs(UnmanagedType.Interface)> UpdateCollection
End Interface

<ComImport(), Guid("3A56BFB8-576C-43F7-9335-FE4838FD7E37"), TypeLibType(4288S), ComVisible(True)> Public Interface ICategoryCollection
    Inherits IEnumerable
    ''' <summary>
    ''' DispId 0 together with Default makes Item the default member, so coll(i) in Visual Basic
    ''' calls this property.
    ''' </summary>
    <DispId(0)> Default ReadOnly Property Item(<[In]> index As Integer) As <MarshalAs(UnmanagedType.Interface)> ICategory
    ''' <summary>
    ''' DispId -4 is the standard enumerator id. The custom marshaler turns the returned
    ''' IEnumVARIANT into an IEnumerator so For Each works over the collection.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(-4)> Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> IEnumerator
    ''' <summary>
    ''' Count sits on the first ordinary DispId after the two special ones (0 and -4). Its vtable
    ''' slot follows GetEnumerator because of the declaration order.
    ''' </summary>
    <DispId(1610743809)> ReadOnly Property Count As Integer
End Interface

''' <summary>
''' An IUnknown-only interface is called through its vtable alone, so an implementing class must
''' keep Invoke as the single member with exactly this signature.
''' </summary>
<ComImport(), TypeLibType(384S), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("77254866-9F5B-4C8E-B9E2-C77A8530D64B"), ComVisible(True)> Public Interface IDownloadCompletedCallback
    ''' <summary>
    ''' No DispId is given, because an IUnknown interface has no IDispatch path. Both arguments are
    ''' marked In, and the COM side supplies the job and the args object when it calls this.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall)> Sub Invoke(<[In], MarshalAs(UnmanagedType.Interface)> downloadJob As IDownloadJob, <[In], MarshalAs(UnmanagedType.Interface)> callbackArgs As IDownloadCompletedCallbackArgs)
End Interface

''' <summary>
''' IsCompleted and GetProgress are separate members, so a caller can poll the job state without
''' waiting on the callback. RequestAbort and CleanUp are plain Subs with no return value.
''' </summary>
<ComImport(), Guid("C574DE85-7358-43F6-AAE8-8697E62D8BA7"), TypeLibType(4288S), ComVisible(True)> Public Interface IDownloadJob
    ''' <summary>
    ''' AsyncState comes back as a VARIANT boxed into Object, so its runtime type depends on what
    ''' was stored and must be checked before use.
    ''' </summary>
    <DispId(1610743809)> ReadOnly Property AsyncState As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(1610743810)> ReadOnly Property IsCompleted As Boolean
    <DispId(1610743811)> ReadOnly Property Updates As <MarshalAs(UnmanagedType.Interface)> UpdateCollection
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Sub CleanUp()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)> Function GetProgress() As <MarshalAs(UnmanagedType.Interface)> IDownloadProgress
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Sub RequestAbort()
End Interface

<ComImport(), Guid("FA565B23-498C-47A0-979D-E7D5B1813360"), TypeLibType(4288S), ComVisible(True)> Public Interface IDownloadCompletedCallbackArgs
End Interface

<ComImport(), Guid("D31A5BAC-F719-4178-9DBB-5E2CB47FD18A"), TypeLibType(4288S), ComVisible(True)> Public Interface IDownloadProgress
End Interface

<ComImport(), Guid("7C907864-346C-4AEB-8F3F-57DA289F969F"), TypeLibType(4288S), ComVisible(True)> Public Interface IImageInformation
End Interface

<ComImport(), Guid("7366EA16-7A1A-4EA2-B042-973D3E9CD99B"), TypeLibType(4288S), ComVisible(True)> Public Interface ISearchJob
End Interface

<ComImport(), Guid("D40CFF62-E08C-4498-941A-01E25F0FD33C"), TypeLibType(4288S), ComVisible(True)> Public Interface ISearchResult
End Interface

''' <summary>
''' The Guid matches StringCollection, the coclass interface used as Copy's return type.
''' </summary>
<ComImport(), Guid("EFF90582-2DDC-480F-A06D-60F3FBC362C3"), TypeLibType(4288S), ComVisible(True)> Public Interface IStringCollection
    Inherits IEnumerable
    <DispId(1610743809)> ReadOnly Property Count As Integer
    <DispId(1610743810)> ReadOnly Property [ReadOnly] As Boolean
    ''' <summary>
    ''' The value is marshaled as a BSTR on the way in, and the Integer that Add returns comes back
    ''' from the COM side.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Function Add(<[In], MarshalAs(UnmanagedType.BStr)> value As String) As Integer
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Sub Clear()
    ''' <summary>
    ''' Copy returns the StringCollection coclass interface rather than IStringCollection, so the
    ''' result can be used wherever a StringCollection is expected.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)> Function Copy() As <MarshalAs(UnmanagedType.Interface)> StringCollection
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Sub Insert(<[In]> index As Integer, <[In], MarshalAs(UnmanagedType.BStr)> value As String)
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Sub RemoveAt(<[In]> index As Integer)
End Interface

''' <summary>
''' Both properties are read-only, and OemHardwareSupportLink arrives as a BSTR converted to a .NET
''' String.
''' </summary>
<ComImport(), Guid("ADE87BF7-7B56-4275-8FAB-B9B0E591844B"), TypeLibType(4288S), ComVisible(True)> Public Interface ISystemInformation
    <DispId(1610743809)> ReadOnly Property OemHardwareSupportLink As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1610743810)> ReadOnly Property RebootRequired As Boolean
End Interface

<ComImport(), Guid("6A92B07A-D821-4682-B423-5C805022CC4D"), TypeLibType(4288S), ComVisible(True)> Public Interface IUpdate
End Interface

''' <summary>
''' The members and DispIds match IStringCollection slot for slot, with IUpdate in place of String.
''' Code written against one collection shape therefore carries over to the other.
''' </summary>
<ComImport(), Guid("07F7438C-7709-4CA5-B518-91279288134E"), TypeLibType(4288S), ComVisible(True)> Public Interface IUpdateCollection
    Inherits IEnumerable
    <DispId(1610743809)> ReadOnly Property Count As Integer
    <DispId(1610743810)> ReadOnly Property [ReadOnly] As Boolean
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Function Add(<[In], MarshalAs(UnmanagedType.Interface)> value As IUpdate) As Integer
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Sub Clear()
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)> Function Copy() As <MarshalAs(UnmanagedType.Interface)> UpdateCollection
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Sub Insert(<[In]> index As Integer, <[In], MarshalAs(UnmanagedType.Interface)> value As IUpdate)
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Sub RemoveAt(<[In]> index As Integer)
End Interface

<ComImport(), Guid("A7F04F3C-A290-435B-AADF-A116C3357A5C"), TypeLibType(4288S), ComVisible(True)> Public Interface IUpdateHistoryEntryCollection
End Interface

<ComImport(), Guid("04C6895D-EAF2-4034-97F3-311DE9BE413A"), TypeLibType(4288S), ComVisible(True)> Public Interface IUpdateSearcher3
    ''' <summary>
    ''' BeginSearch returns an ISearchJob, and that same object is the argument EndSearch expects.
    ''' onCompleted is marshaled as a bare IUnknown pointer, and state as a VARIANT.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743816)> Function BeginSearch(<[In], MarshalAs(UnmanagedType.BStr)> criteria As String, <[In], MarshalAs(UnmanagedType.IUnknown)> onCompleted As Object, <[In], MarshalAs(UnmanagedType.Struct)> state As Object) As <MarshalAs(UnmanagedType.Interface)> ISearchJob
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743817)> Function EndSearch(<[In], MarshalAs(UnmanagedType.Interface)> searchJob As ISearchJob) As <MarshalAs(UnmanagedType.Interface)> ISearchResult
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743818)> Function EscapeString(<[In], MarshalAs(UnmanagedType.BStr)> unescaped As String) As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' startIndex and Count are plain Integers passed In. The returned history collection type
    ''' declares no members here, so reading entries requires a cast to another interface.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743819)> Function QueryHistory(<[In]> startIndex As Integer, <[In]> Count As Integer) As <MarshalAs(UnmanagedType.Interface)> IUpdateHistoryEntryCollection
    ''' <summary>
    ''' Search takes the same BSTR criteria as BeginSearch and returns the same ISearchResult type,
    ''' but in a single blocking call.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820)> Function Search(<[In], MarshalAs(UnmanagedType.BStr)> criteria As String) As <MarshalAs(UnmanagedType.Interface)> ISearchResult
    <MethodImpl(MethodImplOptions.InternalCall), DispId(1610743822)> Function GetTotalHistoryCount() As Integer
    ''' <summary>
    ''' The type is qualified as WUApiLib.SearchScope because, inside this interface, the bare name
    ''' SearchScope would bind to the property itself.
    ''' </summary>
    <DispId(1610874881), ComAliasName("WUApiLib.SearchScope")> Property SearchScope As <ComAliasName("WUApiLib.SearchScope")> WUApiLib.SearchScope
End Interface

''' <summary>
''' With the CoClass attribute, New StringCollection() creates StringCollectionClass and returns it
''' through this interface.
''' </summary>
<ComImport(), Guid("EFF90582-2DDC-480F-A06D-60F3FBC362C3"), CoClass(GetType(StringCollectionClass)), ComVisible(True)> Public Interface StringCollection
    Inherits IStringCollection
End Interface

''' <summary>
''' New SystemInformation() creates SystemInformationClass through the CoClass attribute. All
''' members come from ISystemInformation.
''' </summary>
<ComImport(), Guid("ADE87BF7-7B56-4275-8FAB-B9B0E591844B"), CoClass(GetType(SystemInformationClass)), ComVisible(True)> Public Interface SystemInformation
    Inherits ISystemInformation
End Interface

''' <summary>
''' ICategory.Updates, IDownloadJob.Updates and IUpdateCollection.Copy all return this type. New
''' UpdateCollection() creates UpdateCollectionClass directly.
''' </summary>
<ComImport(), Guid("07F7438C-7709-4CA5-B518-91279288134E"), CoClass(GetType(UpdateCollectionClass)), ComVisible(True)> Public Interface UpdateCollection
    Inherits IUpdateCollection
End Interface

''' <summary>
''' New UpdateSearcher() creates UpdateSearcherClass and exposes the IUpdateSearcher3 members,
''' including the BeginSearch and EndSearch pair.
''' </summary>
<ComImport(), Guid("04C6895D-EAF2-4034-97F3-311DE9BE413A"), CoClass(GetType(UpdateSearcherClass)), ComVisible(True)> Public Interface UpdateSearcher
    Inherits IUpdateSearcher3
End Interface
End Namespace
