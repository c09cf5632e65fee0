Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Holds the COM cursor-type constants by value, from -1 (unspecified) to 3 (static);
	''' TypeIdentifier matches this enum to the library's.
	''' </summary>
	<System.Runtime.InteropServices.TypeIdentifier("b691e011-1797-432e-907a-4d8c69339129", "ADODB.CursorTypeEnum"), System.Runtime.InteropServices.Guid("0000051B-0000-0010-8000-00AA006D2EA4")> Public Enum CursorTypeEnum
		adOpenUnspecified = -1
		adOpenForwardOnly = 0
		adOpenKeyset = 1
		adOpenDynamic = 2
		adOpenStatic = 3
	End Enum
End Namespace
