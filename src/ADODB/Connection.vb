Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Declares no members of its own: New ADODB.Connection builds a ConnectionClass through the
	''' CoClass attribute, with _Connection's members.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00001550-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.CoClass(GetType(ADODB.ConnectionClass)), System.Runtime.InteropServices.TypeIdentifier()> Public Interface Connection
		Inherits ADODB._Connection

	End Interface
End Namespace
