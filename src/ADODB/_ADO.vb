Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Empty COM interface: TypeIdentifier lets it match the COM type by its GUID alone.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00000534-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier()> Public Interface _ADO

	End Interface
End Namespace
