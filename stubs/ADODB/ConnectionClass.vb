' Stand-in for ADO's Connection class, which is COM and not to be had here: it opens its
' connection string through System.Data.Odbc. New ADODB.Connection creates it (see the CoClass
' of src/ADODB/Connection.vb).
Imports System.Data.Odbc

Namespace ADODB
    Public Class ConnectionClass
        Implements ADODB.Connection

        Friend OdbcConnection As OdbcConnection

        Public Property ConnectionString() As String Implements ADODB._Connection.ConnectionString, ADODB.Connection15.ConnectionString

        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1) Implements ADODB._Connection.Open
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            OdbcConnection = New OdbcConnection(Me.ConnectionString)
            OdbcConnection.Open()
        End Sub

        Public Sub Close() Implements ADODB._Connection.Close
            OdbcConnection.Close()
        End Sub
    End Class
End Namespace
