Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Extends Recordset15 and shadows Fields at the same DispId 0, so code typed as Recordset20
	''' reaches the field collection as its default member.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeIdentifier(), System.Runtime.InteropServices.Guid("0000154F-0000-0010-8000-00AA006D2EA4"), System.Reflection.DefaultMember("Fields")> Public Interface Recordset20
		Inherits ADODB.Recordset15

		<System.Runtime.InteropServices.DispId(0)> Shadows ReadOnly Property Fields() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ADODB.Fields

	End Interface
End Namespace
