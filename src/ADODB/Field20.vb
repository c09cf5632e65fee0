Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Declares the field interface on top of the common ADO base; Value at DispId 0 is the default
	''' member and is marshalled to and from Object as a Variant.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("0000154C-0000-0010-8000-00AA006D2EA4"), System.Reflection.DefaultMember("Value"), System.Runtime.InteropServices.TypeIdentifier()> Public Interface Field20
		Inherits ADODB._ADO
		
		<System.Runtime.InteropServices.DispId(0)> Property Value() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object
		
	End Interface
End Namespace
