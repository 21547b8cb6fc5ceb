' The accounting host's part and no more: settings, the ODBC DSN, the host's connection,
' CreateObject by ProgId, one job named on the command line, and what came back printed.
' Each job is a Public Sub of a module in this program, named as in PLAN.md (T1, E1, P3, ...),
' taking the remaining command-line arguments.
Imports System.Configuration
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
