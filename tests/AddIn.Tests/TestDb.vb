' The test side of the host: its connection to the SQL Server stand-in (started by ./run test), and plain SQL
' with parameters (@p0, @p1, ...) for the rows each test puts in and reads back.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Public Module TestDb

    Public Const ConnectionString As String = "Data Source=127.0.0.1,1433;Initial Catalog=TWO;User ID=sa;Password=host"

    ''' <summary>The host's connection, as GPHost builds it: Server is a DSN registered in the registry.</summary>
    Public Function HostConnection() As TWO.Connection.Connection
        Using key = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\TWOTEST")
            key.SetValue("Server", "127.0.0.1,1433")
        End Using
        Dim conn As New TWO.Connection.Connection()
        conn.Server = "TWOTEST"
        conn.User = "sa"
        conn.Password = TWO.Authentication.Security.ConvertToSecureString("host")
        conn.Database = "TWO"
        Return conn
    End Function

    ''' <summary>Runs one statement and returns the first column of the first row (or the row count).</summary>
    Public Function Sql(text As String, ParamArray values() As Object) As Object
        Using c As New SqlConnection(ConnectionString)
            c.Open()
            Using cmd As New SqlCommand(text, c)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                If text.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then Return cmd.ExecuteScalar()
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

End Module
