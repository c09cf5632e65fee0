Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Base of the fields-collection chain, built on the ADO collection interface; its read-only
	''' default Item at DispId 0 passes the Object index as a Variant and returns a Field interface
	''' pointer.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00001506-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier()> Public Interface Fields15
		Inherits ADODB._Collection
		
		<System.Runtime.InteropServices.DispId(0)> ReadOnly Default Property Item(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal Index As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ADODB.Field
		
	End Interface
End Namespace
