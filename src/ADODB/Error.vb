Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Declares the COM error-object interface, matched by GUID; its read-only Description,
	''' marshalled as a BSTR, is the default member at DispId 0.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Reflection.DefaultMember("Description"), System.Runtime.InteropServices.Guid("00000500-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier()> Public Interface [Error]
		
		<System.Runtime.InteropServices.DispId(0)> ReadOnly Property Description() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

	End Interface
End Namespace
