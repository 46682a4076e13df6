Namespace POSMySQL.POSControl
    ''' <summary>
    ''' Opens connections to the MariaDB server through its ODBC driver, with the account that
    ''' schema.sql creates.
    ''' </summary>
    Public Class CDBUtil
        Public Function EstablishConnection(ByVal IPAddress As String, ByVal DBName As String) As OdbcConnection
            Dim Conn As New OdbcConnection("Driver={MariaDB Unicode};Server=" & IPAddress & ";Database=" & DBName & ";Uid=pos;Pwd=pos;")
            Conn.Open()
            Return Conn
        End Function
    End Class
End Namespace
