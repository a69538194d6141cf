' Declares the .NET interop surface for the Windows Update Agent type library: enums whose integer
' values cross COM, and COM classes for a string collection, an update collection, system
' information and an update searcher. Each class has ComImport, a Guid and
' TypeLibTypeFlags.FCanCreate, so creating one with New makes COM instantiate that class id. Every
' member is marked InternalCall with an empty body, so the runtime forwards each call to the COM
' object and no VB code runs. DispId attributes bind each member to its dispatch id, and MarshalAs
' attributes fix how strings, interfaces and variants cross the boundary.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace WUApiLib
''' <summary>
''' These values reach COM as plain integers, so each must equal the matching type library constant.
''' Renumbering one would make UpdateSearcherClass.SearchScope send a different scope.
''' </summary>
<ComVisible(True)> Public Enum SearchScope
	searchScopeDefault = 0
	searchScopeMachineOnly = 1
	searchScopeCurrentUserOnly = 2
	searchScopeMachineAndCurrentUser = 3
	searchScopeMachineAndAllUsers = 4
	searchScopeAllUsers = 5
End Enum
''' <summary>
''' Like SearchScope, these numbers cross COM unchanged and must keep the type library's values.
''' </summary>
<ComVisible(True)> Public Enum ServerSelection
	ssDefault = 0
	ssManagedServer = 1
	ssWindowsUpdate = 2
	ssOthers = 3
End Enum
''' <summary>
''' A creatable COM string list. Count, ReadOnly and every mutator go straight to the COM object, so
''' index rules come from the COM implementation, and a failing HRESULT surfaces as a .NET exception
''' rather than as a return value.
''' </summary>
<ComImport(), Guid("72C97D74-7C3B-40AE-B77D-ABDB22EBA6FB"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComVisible(True)> Public Class StringCollectionClass
	Implements IStringCollection, StringCollection, System.Collections.IEnumerable
	''' <summary>
	''' The getter is InternalCall, so the empty Get block never executes. The value is read from
	''' COM on each access.
	''' </summary>
	<DispId(1610743809)> Public Overridable ReadOnly Property Count() As Integer Implements StringCollection.Count
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)> Get
		End Get
	End Property
	<DispId(1610743810)> Public Overridable ReadOnly Property [ReadOnly]() As Boolean Implements StringCollection.[ReadOnly]
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)> Get
		End Get
	End Property
	''' <summary>
	''' The argument is marshaled as a BSTR, and the Integer result is whatever the COM object
	''' reports.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Public Overridable Function Add(<[In], MarshalAs(UnmanagedType.BStr)> ByVal value As String) As Integer Implements StringCollection.Add
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Public Overridable Sub Clear() Implements StringCollection.Clear
	End Sub
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)> Public Overridable Function Copy() As <MarshalAs(UnmanagedType.Interface)> StringCollection Implements StringCollection.Copy
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Public Overridable Sub Insert(<[In]> ByVal index As Integer, <[In], MarshalAs(UnmanagedType.BStr)> ByVal value As String) Implements StringCollection.Insert
	End Sub
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Public Overridable Sub RemoveAt(<[In]> ByVal index As Integer) Implements StringCollection.RemoveAt
	End Sub
	''' <summary>
	''' DispId -4 is the standard COM new-enumerator id. The custom marshaler wraps the returned COM
	''' enumerator as an IEnumerator so For Each works. It is loaded by strong name from the
	''' CustomMarshalers assembly, which must resolve at run time.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(-4)> Public Overridable Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
	End Function
End Class
''' <summary>
''' Both properties are fetched from COM on every read, because the class holds no fields to cache
''' them.
''' </summary>
<ComImport(), Guid("C01B9BA0-BEA7-41BA-B604-D0A36F469133"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComVisible(True)> Public Class SystemInformationClass
	Implements ISystemInformation, SystemInformation
	<DispId(1610743809)> Public Overridable ReadOnly Property OemHardwareSupportLink() As <MarshalAs(UnmanagedType.BStr)> String Implements ISystemInformation.OemHardwareSupportLink
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)> Get
		End Get
	End Property
	<DispId(1610743810)> Public Overridable ReadOnly Property RebootRequired() As Boolean Implements ISystemInformation.RebootRequired
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)> Get
		End Get
	End Property
End Class
''' <summary>
''' Also integer-for-integer with the type library, and numbering starts at 1, not 0.
''' </summary>
<ComVisible(True)> Public Enum UpdateExceptionContext
	uecGeneral = 1
	uecWindowsDriver = 2
	uecWindowsInstaller = 3
	uecSearchIncomplete = 4
End Enum
''' <summary>
''' This enum has a single member, whose value is 1.
''' </summary>
<ComVisible(True)> Public Enum UpdateLockdownOption
	uloForWebsiteAccess = 1
End Enum
''' <summary>
''' Same shape and dispatch ids as StringCollectionClass, except that items cross as IUpdate
''' interface pointers instead of BSTRs.
''' </summary>
<ComImport(), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("13639463-00DB-4646-803D-528026140D88"), ClassInterface(ClassInterfaceType.None), ComVisible(True)> Public Class UpdateCollectionClass
	Implements IUpdateCollection, UpdateCollection, System.Collections.IEnumerable
	<DispId(1610743809)> Public Overridable ReadOnly Property Count() As Integer Implements UpdateCollection.Count
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)> Get
		End Get
	End Property
	<DispId(1610743810)> Public Overridable ReadOnly Property [ReadOnly]() As Boolean Implements UpdateCollection.[ReadOnly]
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)> Get
		End Get
	End Property
	''' <summary>
	''' Add and Insert both take the update as a COM interface pointer, so the object passed must be
	''' usable through IUpdate.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)> Public Overridable Function Add(<[In], MarshalAs(UnmanagedType.Interface)> ByVal value As IUpdate) As Integer Implements UpdateCollection.Add
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)> Public Overridable Sub Clear() Implements UpdateCollection.Clear
	End Sub
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)> Public Overridable Function Copy() As <MarshalAs(UnmanagedType.Interface)> UpdateCollection Implements UpdateCollection.Copy
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)> Public Overridable Sub Insert(<[In]> ByVal index As Integer, <[In], MarshalAs(UnmanagedType.Interface)> ByVal value As IUpdate) Implements UpdateCollection.Insert
	End Sub
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)> Public Overridable Sub RemoveAt(<[In]> ByVal index As Integer) Implements UpdateCollection.RemoveAt
	End Sub
	<MethodImpl(MethodImplOptions.InternalCall), DispId(-4)> Public Overridable Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
	End Function
End Class
''' <summary>
''' Searches run either in one call through Search or in two steps through BeginSearch and
''' EndSearch. SearchScope is a read/write property on the same COM object.
''' </summary>
<ComImport(), ClassInterface(ClassInterfaceType.None), Guid("B699E5E8-67FF-4177-88B0-3684A3388BFB"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComVisible(True)> Public Class UpdateSearcherClass
	Implements IUpdateSearcher3, UpdateSearcher
	''' <summary>
	''' The returned ISearchJob is the handle that EndSearch needs to produce the ISearchResult, so
	''' it must be kept until then. onCompleted is passed as a raw IUnknown, and state is passed as
	''' a VARIANT.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743816)> Public Overridable Function BeginSearch(<[In], MarshalAs(UnmanagedType.BStr)> ByVal criteria As String, <[In], MarshalAs(UnmanagedType.IUnknown)> ByVal onCompleted As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal state As Object) As <MarshalAs(UnmanagedType.Interface)> ISearchJob Implements IUpdateSearcher3.BeginSearch
	End Function
	''' <summary>
	''' It takes back the job object that BeginSearch returned.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743817)> Public Overridable Function EndSearch(<[In], MarshalAs(UnmanagedType.Interface)> ByVal searchJob As ISearchJob) As <MarshalAs(UnmanagedType.Interface)> ISearchResult Implements IUpdateSearcher3.EndSearch
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743818)> Public Overridable Function EscapeString(<[In], MarshalAs(UnmanagedType.BStr)> ByVal unescaped As String) As <MarshalAs(UnmanagedType.BStr)> String Implements IUpdateSearcher3.EscapeString
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743819)> Public Overridable Function QueryHistory(<[In]> ByVal startIndex As Integer, <[In]> ByVal Count As Integer) As <MarshalAs(UnmanagedType.Interface)> IUpdateHistoryEntryCollection Implements IUpdateSearcher3.QueryHistory
	End Function
	''' <summary>
	''' The synchronous counterpart of BeginSearch and EndSearch: it takes the same BSTR criteria
	''' and returns the ISearchResult directly.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820)> Public Overridable Function Search(<[In], MarshalAs(UnmanagedType.BStr)> ByVal criteria As String) As <MarshalAs(UnmanagedType.Interface)> ISearchResult Implements IUpdateSearcher3.Search
	End Function
	<MethodImpl(MethodImplOptions.InternalCall), DispId(1610743822)> Public Overridable Function GetTotalHistoryCount() As Integer Implements IUpdateSearcher3.GetTotalHistoryCount
	End Function
	''' <summary>
	''' Get and Set share one DispId, which makes them a COM property pair. The value crosses as the
	''' enum's integer; for example, setting searchScopeMachineOnly sends 1.
	''' </summary>
	<ComAliasName("WUApiLib.SearchScope"), DispId(1610874881)> Public Overridable Property SearchScope() As <ComAliasName("WUApiLib.SearchScope")> WUApiLib.SearchScope Implements IUpdateSearcher3.SearchScope
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)> Get
		End Get
		<MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)> Set(<[In], ComAliasName("WUApiLib.SearchScope")> ByVal value As WUApiLib.SearchScope)
		End Set
	End Property
End Class

End Namespace
