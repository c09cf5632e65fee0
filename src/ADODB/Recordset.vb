Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Declares no members of its own: New ADODB.Recordset builds a RecordsetClass through the
	''' CoClass attribute, with _Recordset's members.
	''' </summary>
	<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("00001556-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.CoClass(GetType(ADODB.RecordsetClass)), System.Runtime.InteropServices.TypeIdentifier()> Public Interface Recordset
		Inherits ADODB._Recordset

	End Interface
End Namespace
