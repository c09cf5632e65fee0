Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Namespace ADODB
    ''' <summary>
    ''' DefaultMember Fields makes rs(x) read rs.Fields(x) in late-bound code; each member is
    ''' reached by its DispId.
    ''' </summary>
    <ComImport(), TypeIdentifier(), Guid("00001556-0000-0010-8000-00AA006D2EA4"), System.Reflection.DefaultMember("Fields")> Public Interface _Recordset
        Inherits ADODB.Recordset21

        ''' <summary>
        ''' DispId 0 is the default member; Shadows hides the Fields inherited from Recordset21.
        ''' </summary>
        <DispId(0)> Shadows ReadOnly Property Fields() As <MarshalAs(UnmanagedType.Interface)> ADODB.Fields
        <DispId(1014)> Sub Close()
        ''' <summary>
        ''' Returns fields on the first dimension and records on the second; Rows -1 asks for every
        ''' remaining record.
        ''' </summary>
        <DispId(1016)> Function GetRows(<[In]()> Optional ByVal Rows As Integer = -1, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Start As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Fields As Object = Nothing) As <MarshalAs(UnmanagedType.Struct)> Object
        ''' <summary>
        ''' Source is the SQL text and ActiveConnection the open Connection; Options -1 leaves the
        ''' command type unspecified.
        ''' </summary>
        <DispId(1022)> Sub Open(<[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Source As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal ActiveConnection As Object = Nothing, <[In]()> Optional ByVal CursorType As ADODB.CursorTypeEnum = ADODB.CursorTypeEnum.adOpenUnspecified, <[In]()> Optional ByVal LockType As ADODB.LockTypeEnum = ADODB.LockTypeEnum.adLockUnspecified, <[In]()> Optional ByVal Options As Integer = -1)

    End Interface
End Namespace
