' Declares the COM interfaces and enums the program uses to read certificate stores. A caller
' opens a store with IStore3.Open, reads its Certificates collection, indexes it or walks it with
' For Each, and then calls Close. The enums are plain integers handed straight to COM.
Option Strict Off
Option Explicit On

Imports ReturnFormCST
Imports System.Runtime.InteropServices

Namespace Global.CAPICOM
	
	''' <summary>
	''' Member numbers are the exact values COM receives, so they must not be renumbered.
	''' TypeIdentifier lets this local enum count as the same type as the library's own.
	''' </summary>
	<TypeIdentifier("bd26b198-ee42-4725-9b23-afa912434229", "CAPICOM.CAPICOM_CERT_INFO_TYPE")> _
	Public Enum CAPICOM_CERT_INFO_TYPE As Integer
		CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME = 0
		CAPICOM_CERT_INFO_ISSUER_SIMPLE_NAME = 1
		CAPICOM_CERT_INFO_SUBJECT_EMAIL_NAME = 2
		CAPICOM_CERT_INFO_ISSUER_EMAIL_NAME = 3
		CAPICOM_CERT_INFO_SUBJECT_UPN = 4
		CAPICOM_CERT_INFO_ISSUER_UPN = 5
		CAPICOM_CERT_INFO_SUBJECT_DNS_NAME = 6
		CAPICOM_CERT_INFO_ISSUER_DNS_NAME = 7
	End Enum
	
	<TypeIdentifier("bd26b198-ee42-4725-9b23-afa912434229", "CAPICOM.CAPICOM_STORE_LOCATION")> _
	Public Enum CAPICOM_STORE_LOCATION As Integer
		CAPICOM_MEMORY_STORE = 0
		CAPICOM_LOCAL_MACHINE_STORE = 1
		CAPICOM_CURRENT_USER_STORE = 2
		CAPICOM_ACTIVE_DIRECTORY_USER_STORE = 3
		CAPICOM_SMART_CARD_USER_STORE = 4
	End Enum
	
	<TypeIdentifier("bd26b198-ee42-4725-9b23-afa912434229", "CAPICOM.CAPICOM_STORE_OPEN_MODE")> _
	Public Enum CAPICOM_STORE_OPEN_MODE As Integer
		CAPICOM_STORE_OPEN_READ_ONLY = 0
		CAPICOM_STORE_OPEN_READ_WRITE = 1
		CAPICOM_STORE_OPEN_MAXIMUM_ALLOWED = 2
		''' <summary>
		''' 128 and 256 are lone bits above the three base modes, which leaves room to Or one onto a
		''' mode, e.g. 1 Or 128 = 129.
		''' </summary>
		CAPICOM_STORE_OPEN_EXISTING_ONLY = 128
		CAPICOM_STORE_OPEN_INCLUDE_ARCHIVED = 256
	End Enum
	
	<ComImport(), TypeIdentifier(), Guid("68646716-BDA0-4046-AB82-4444BC93B84A")> _
	Public Interface ICertificates
		Inherits System.Collections.IEnumerable
		
		<DispId(0)> _
		Default ReadOnly Property Item(<[In]()> ByVal Index As Integer) As <MarshalAs(UnmanagedType.Struct)> Object
		
		''' <summary>
		''' DispId -4 is the COM enumerator slot. The marshaler wraps the returned enumerator as an
		''' IEnumerator so that For Each works over the collection.
		''' </summary>
		<DispId(-4)> _
		Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
	End Interface
	
	<ComImport(), System.Reflection.DefaultMember("Certificates"), TypeIdentifier(), Guid("E860EF75-1B63-4254-AF47-960DAA3DD337")> _
	Public Interface IStore
		<DispId(0)> _
		ReadOnly Property Certificates() As <MarshalAs(UnmanagedType.Interface)> ICertificates
	End Interface
	
	<ComImport(), Guid("4DA6ABC4-BDCD-4317-B650-262075B93A9C"), System.Reflection.DefaultMember("Certificates"), TypeIdentifier()> _
	Public Interface IStore2
		Inherits IStore
		
		''' <summary>
		''' Redeclared with Shadows because an imported COM interface does not carry its base's
		''' members into its own layout, so each derived interface restates them in order.
		''' </summary>
		<DispId(0)> _
		Shadows ReadOnly Property Certificates() As <MarshalAs(UnmanagedType.Interface)> ICertificates
	End Interface
	
	<ComImport(), TypeIdentifier(), System.Reflection.DefaultMember("Certificates"), Guid("F701F8EC-31C7-48FB-B621-5DE417C3A607")> _
	Public Interface IStore3
		Inherits IStore2
		
		<DispId(0)> _
		Shadows ReadOnly Property Certificates() As <MarshalAs(UnmanagedType.Interface)> ICertificates
		
		<DispId(1)> _
		Sub Open(<[In]()> Optional ByVal StoreLocation As CAPICOM_STORE_LOCATION = CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, <[In](), MarshalAs(UnmanagedType.BStr)> Optional ByVal StoreName As String = "My", <[In]()> Optional ByVal OpenMode As CAPICOM_STORE_OPEN_MODE = CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
		
		<DispId(10)> _
		Sub Close()
	End Interface
End Namespace
