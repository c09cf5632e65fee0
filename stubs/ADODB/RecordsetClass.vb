' Stand-in for ADO's Recordset class, which is COM and not to be had here: it runs its SQL on
' the ConnectionClass's ODBC connection. New ADODB.Recordset creates it (see the CoClass of
' src/ADODB/Recordset.vb).
Imports System.Data.Odbc

Namespace ADODB
    Public Class RecordsetClass
        Implements ADODB.Recordset

        Private table As DataTable

        Public ReadOnly Property Fields() As ADODB.Fields Implements ADODB._Recordset.Fields, ADODB.Recordset21.Fields, ADODB.Recordset20.Fields, ADODB.Recordset15.Fields
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1) Implements ADODB._Recordset.Open
            Dim command As New OdbcCommand(CStr(Source), CType(ActiveConnection, ConnectionClass).OdbcConnection)
            table = New DataTable
            Call New OdbcDataAdapter(command).Fill(table)
        End Sub

        ''' <summary>
        ''' As ADO gives them: fields on the first dimension, records on the second.
        ''' </summary>
        Public Function GetRows(Optional ByVal Rows As Integer = -1, Optional ByVal Start As Object = Nothing, Optional ByVal Fields As Object = Nothing) As Object Implements ADODB._Recordset.GetRows
            Dim values(table.Columns.Count - 1, table.Rows.Count - 1) As Object
            For record As Integer = 0 To table.Rows.Count - 1
                For field As Integer = 0 To table.Columns.Count - 1
                    values(field, record) = table.Rows(record)(field)
                Next
            Next
            Return values
        End Function

        Public Sub Close() Implements ADODB._Recordset.Close
            table = Nothing
        End Sub
    End Class
End Namespace
