' Stand-in for System.Data.OleDb, which Mono does not implement: the members that
' Module1.SelectRows uses, handing the work on to System.Data.Odbc.
Namespace System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly OdbcConnection As Odbc.OdbcConnection

        Public Sub New(ByVal connectionString As String)
            OdbcConnection = New Odbc.OdbcConnection(connectionString)
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly OdbcCommand As Odbc.OdbcCommand

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            OdbcCommand = New Odbc.OdbcCommand(commandText, connection.OdbcConnection)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand() As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return New Odbc.OdbcDataAdapter(SelectCommand.OdbcCommand).Fill(dataSet)
        End Function
    End Class
End Namespace
