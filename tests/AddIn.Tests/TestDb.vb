' The test side of the host: its connection to the SQL Server stand-in (started by ./run test), and plain SQL
' with parameters (@p0, @p1, ...) for the rows each test puts in and reads back.
Imports System.Data.SqlClient
Imports Microsoft.Win32

' The job tests share one database and the Windows Forms threads of one process: they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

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
        Using c = Db(), cmd = Command(c, text, values)
            If text.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then Return cmd.ExecuteScalar()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>An open connection to the stand-in's company database.</summary>
    Public Function Db() As SqlConnection
        Dim c As New SqlConnection(ConnectionString)
        c.Open()
        Return c
    End Function

    ''' <summary>A command on C with values as @p0, @p1, ...</summary>
    Public Function Command(c As SqlConnection, text As String, values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(text, c)
        For i = 0 To values.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, values(i)) : Next
        Return cmd
    End Function

    ''' <summary>Puts in one company table row: the columns named (name, value, ...), the others blank, 0 or 1900-01-01.</summary>
    Public Sub PutRow(table As String, ParamArray pairs() As Object)
        Using c = Db()
            Dim cols As New List(Of String), cmd As New SqlCommand("", c)
            Using r = New SqlCommand("SELECT TOP 0 * FROM dbo." & table, c).ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    Dim name = r.GetName(i), t = r.GetFieldType(i)
                    If name.Equals("DEX_ROW_ID", StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim k = Array.FindIndex(pairs, Function(p) name.Equals(TryCast(p, String), StringComparison.OrdinalIgnoreCase))
                    cols.Add(name)
                    cmd.Parameters.AddWithValue("@p" & cols.Count, If(k >= 0 And k Mod 2 = 0, pairs(k + 1),
                        If(t Is GetType(String), "", If(t Is GetType(Date), CObj(#1/1/1900#), If(t Is GetType(Byte()), New Byte(3) {}, Convert.ChangeType(0, t))))))
                Next
            End Using
            cmd.CommandText = "INSERT INTO dbo." & table & " (" & String.Join(", ", cols) & ") VALUES (" &
                String.Join(", ", cols.Select(Function(x, i) "@p" & (i + 1))) & ")"
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
