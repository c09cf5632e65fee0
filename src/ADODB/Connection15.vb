Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Declares the COM connection interface, matched by its GUID, with the connection string as
	''' its default member at DispId 0; _Connection inherits it and adds Close and Open.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00001515-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier(), System.Reflection.DefaultMember("ConnectionString")> Public Interface Connection15
		Inherits ADODB._ADO
		
		<System.Runtime.InteropServices.DispId(0)> Property ConnectionString() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String
		
	End Interface
End Namespace
