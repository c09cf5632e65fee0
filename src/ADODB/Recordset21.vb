Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Extends Recordset20 and again shadows Fields at DispId 0, so the whole recordset chain
	''' exposes one default member that returns the Fields collection interface.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Reflection.DefaultMember("Fields"), System.Runtime.InteropServices.Guid("00001555-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier()> Public Interface Recordset21
		Inherits ADODB.Recordset20
		
		<System.Runtime.InteropServices.DispId(0)> Shadows ReadOnly Property Fields() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ADODB.Fields

	End Interface
End Namespace
