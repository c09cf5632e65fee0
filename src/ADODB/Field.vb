Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Extends Field20 and redeclares Value with Shadows at the same DispId 0, so callers typed as
	''' Field get the Variant-marshalled value as the default member.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00001569-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier(), System.Reflection.DefaultMember("Value")> Public Interface Field
		Inherits ADODB.Field20

		<System.Runtime.InteropServices.DispId(0)> Shadows Property Value() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object

	End Interface
End Namespace
