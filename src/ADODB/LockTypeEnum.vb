Option Strict Off
Option Explicit On

Namespace ADODB
	''' <summary>
	''' Holds the COM lock-type constants: -1 for unspecified, and 1 to 4 for read-only through
	''' batch optimistic; no member has the value 0.
	''' </summary>
	<System.Runtime.InteropServices.Guid("0000051D-0000-0010-8000-00AA006D2EA4"), System.Runtime.InteropServices.TypeIdentifier("b691e011-1797-432e-907a-4d8c69339129", "ADODB.LockTypeEnum")> Public Enum LockTypeEnum
		adLockUnspecified = -1
		adLockReadOnly = 1
		adLockPessimistic = 2
		adLockOptimistic = 3 'optimistic
		adLockBatchOptimistic = 4
	End Enum
End Namespace
