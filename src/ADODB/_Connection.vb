Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Namespace ADODB
    ''' <summary>
    ''' Connection interface for opening and closing a data source. It reshadows ConnectionString at
    ''' DispId 0 and adds Close at DispId 5 and Open at DispId 10; Open's optional arguments default
    ''' to empty strings and Options -1.
    ''' </summary>
    <ComImport(), TypeIdentifier(), Guid("00001550-0000-0010-8000-00AA006D2EA4"), System.Reflection.DefaultMember("ConnectionString")> Public Interface _Connection
        Inherits ADODB.Connection15

        <DispId(0)> Shadows Property ConnectionString() As <MarshalAs(UnmanagedType.BStr)> String
        <DispId(5)> Sub Close()
        <DispId(10)> Sub Open(<[In](), MarshalAs(UnmanagedType.BStr)> Optional ByVal ConnectionString As String = "", <[In](), MarshalAs(UnmanagedType.BStr)> Optional ByVal UserID As String = "", <[In](), MarshalAs(UnmanagedType.BStr)> Optional ByVal Password As String = "", <[In]()> Optional ByVal Options As Integer = -1)

    End Interface
End Namespace
