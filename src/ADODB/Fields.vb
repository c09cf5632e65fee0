Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Top of the collection chain Fields15, Fields20, Fields, which Recordset Fields returns; each
	''' level shadows the default Item at DispId 0, which takes a Variant index and returns a Field
	''' interface.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeIdentifier(), System.Runtime.InteropServices.Guid("00001564-0000-0010-8000-00AA006D2EA4")> Public Interface Fields
		Inherits ADODB.Fields20
		
		<System.Runtime.InteropServices.DispId(0)> Default Shadows ReadOnly Property Item(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal Index As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ADODB.Field

	End Interface
End Namespace
