' The accounting host's part and no more: settings, the ODBC DSN, the host's connection,
' CreateObject by ProgId, plain SQL on the host's database for the jobs' sample rows, one job named on the command line,
' and what came back printed.
' Each job is a Public Sub of a module in this program, named as in the README's job table (T1, E1, P3, ...),
' taking the remaining command-line arguments.
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Reflection
Imports Microsoft.Win32

Public Module Program

    Public Function Setting(name As String) As String
        Return ConfigurationManager.AppSettings(name)
    End Function

    ''' <summary>Registers the DSN the way the host machine's ODBC setup would.</summary>
    Public Sub RegisterDsn()
        Using key = Registry.CurrentUser.CreateSubKey("Software\ODBC\ODBC.INI\" & Setting("Dsn"))
            key.SetValue("Server", Setting("Server"))
        End Using
    End Sub

    ''' <summary>The host's connection, as the libraries expect it: Server is the DSN name.</summary>
    Public Function HostConnection() As TWO.Connection.Connection
        Dim conn As New TWO.Connection.Connection()
        conn.Server = Setting("Dsn")
        conn.User = Setting("User")
        conn.Password = TWO.Authentication.Security.ConvertToSecureString(Setting("Password"))
        conn.Database = Setting("Database")
        Return conn
    End Function

    ''' <summary>An open connection to the host's company database.</summary>
    Public Function Db() As SqlConnection
        Dim conn = HostConnection()
        Dim c = TWO.Data.Connectivity.BuildSqlConnection(conn.Server, conn.User, conn.Password, conn.Database)
        c.Open()
        Return c
    End Function

    ''' <summary>A command on C with values as @p0, @p1, ...</summary>
    Public Function Command(c As SqlConnection, text As String, values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(text, c)
        For i = 0 To values.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, values(i)) : Next
        Return cmd
    End Function

    ''' <summary>Runs one statement with values @p0, @p1, ...: a SELECT's first value, else the row count.</summary>
    Public Function Sql(text As String, ParamArray values() As Object) As Object
        Using c = Db(), cmd = Command(c, text, values)
            Return If(text.StartsWith("SELECT"), cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
        End Using
    End Function

    ''' <summary>Prints each row of a query (values @p0, @p1, ...) as name=value, ...</summary>
    Public Sub Print(text As String, ParamArray values() As Object)
        Using c = Db(), r = Command(c, text, values).ExecuteReader()
            While r.Read()
                Console.WriteLine("  " & String.Join(", ", Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetName(i) & "=" & r(i).ToString().TrimEnd())))
            End While
        End Using
    End Sub

    ''' <summary>Puts in one company table row: the columns named (name, value, ...), every other column blank, 0 or 1900-01-01.</summary>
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

    ''' <summary>Creates a library class by its ProgId, as the host does.</summary>
    Public Function Create(progId As String) As Object
        Return CreateObject(progId)
    End Function

    ''' <summary>Prints an object's public properties.</summary>
    Public Sub Dump(title As String, o As Object)
        Console.WriteLine("== " & title)
        If o Is Nothing Then Console.WriteLine("  Nothing") : Return
        For Each p In o.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If p.GetIndexParameters().Length > 0 Then Continue For
            Dim v As Object
            Try
                v = p.GetValue(o, Nothing)
            Catch ex As Exception
                v = "<" & ex.InnerException?.Message & ">"
            End Try
            Console.WriteLine("  " & p.Name & " = " & If(v Is Nothing, "Nothing", v.ToString()))
        Next
    End Sub

    Public Function Main(args As String()) As Integer
        ' Load every library the host has, so that CreateObject finds their classes.
        For Each name In Assembly.GetExecutingAssembly().GetReferencedAssemblies()
            Assembly.Load(name)
        Next
        Dim jobs = Assembly.GetExecutingAssembly().GetTypes().
            SelectMany(Function(t) t.GetMethods(BindingFlags.Public Or BindingFlags.Static)).
            Where(Function(m) m.DeclaringType.Name.EndsWith("Jobs")).ToList()
        If args.Length = 0 OrElse Not jobs.Any(Function(m) m.Name.Equals(args(0), StringComparison.OrdinalIgnoreCase)) Then
            Console.WriteLine("usage: GPHost.exe JOB [ARGS...]; jobs: " & String.Join(" ", jobs.Select(Function(m) m.Name).OrderBy(Function(n) n)))
            Return 2
        End If
        RegisterDsn()
        Try
            jobs.First(Function(m) m.Name.Equals(args(0), StringComparison.OrdinalIgnoreCase)).Invoke(Nothing, New Object() {args.Skip(1).ToArray()})
            Return 0
        Catch ex As TargetInvocationException
            Console.WriteLine("ERROR " & ex.InnerException.ToString())
            Return 1
        End Try
    End Function

End Module
