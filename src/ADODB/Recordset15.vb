Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Base recordset interface on the common ADO base; its read-only Fields property at DispId 0
	''' is the default member and returns the Fields collection interface.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("0000150E-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier(), System.Reflection.DefaultMember("Fields")> Public Interface Recordset15
		Inherits ADODB._ADO

		<System.Runtime.InteropServices.DispId(0)> ReadOnly Property Fields() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ADODB.Fields
		
	End Interface
End Namespace
