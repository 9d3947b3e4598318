' Stand-in for SQL Server (which cannot run here): the programs' EF4 model runs on a SQLite file through
' System.Data.SQLite 2.0.4 and the EF4 provider services of System.Data.SQLite.Linq 1.0.115.5 (rewritten at
' build time by Patch/). Registered in the app's config under the invariant System.Data.SQLite; its first
' use installs what Mono and the provider lack.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Reflection

Public NotInheritable Class Factory
    Inherits DbProviderFactory
    Implements IServiceProvider

    Public Shared ReadOnly Instance As New Factory()

    Shared Sub New()
        ' Mono's System.Data.Entity lacks the EDM schema files: they are embedded here (from EF 6).
        AddHandler AppDomain.CurrentDomain.ResourceResolve,
            Function(s, e) If(e.Name.StartsWith("System.Data.Resources."), GetType(Factory).Assembly, Nothing)
        ' INTEGER PRIMARY KEY columns read as Int32, like SQL Server's int; so do computed integers (no
        ' declared type), and computed reals as Decimal (views' COUNT, AVG...).
        AddHandler SQLiteConnection.Changed, Sub(s, e)
                                                 Dim c = TryCast(s, SQLiteConnection)
                                                 If c Is Nothing OrElse e.EventType <> SQLiteConnectionEventType.Opened Then Return
                                                 c.Flags = c.Flags Or SQLiteConnectionFlags.UseConnectionTypes Or SQLiteConnectionFlags.UseConnectionReadValueCallbacks
                                                 c.AddTypeMapping("INTEGER", DbType.Int32, False)
                                                 c.SetTypeCallbacks("", SQLiteTypeCallbacks.Create(Nothing, AddressOf ReadUntyped, Nothing, Nothing))
                                             End Sub
        ' SQL Server functions that the provider's SQL calls (Contains, EndsWith, date arithmetic).
        Register("CHARINDEX", 2, Function(a) CharIndex(a(0), a(1), 1))
        Register("CHARINDEX", 3, Function(a) CharIndex(a(0), a(1), CInt(a(2))))
        Register("REVERSE", 1, Function(a) If(IsDBNull(a(0)), a(0), StrReverse(CStr(a(0)))))
        For Each unit In {"Years:yyyy", "Months:m", "Days:d", "Hours:h", "Minutes:n", "Seconds:s"}
            Dim u = unit.Split(":"c)
            Register("Add" & u(0), 2, Function(a) If(IsDBNull(a(0)) OrElse IsDBNull(a(1)), DBNull.Value,
                CObj(DateAdd(u(1), CDbl(a(1)), CDate(a(0))).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF"))))
        Next
    End Sub

    Private Shared Sub ReadUntyped(cv As SQLiteConvert, r As SQLiteDataReader, f As SQLiteConnectionFlags, e As SQLiteReadEventArgs,
                                   type As String, i As Integer, data As Object, ByRef complete As Boolean)
        Dim v = TryCast(e, SQLiteReadValueEventArgs)
        If v Is Nothing OrElse v.MethodName <> "GetValue" Then Return
        Dim x = r.GetValue(i)
        v.Value.Value = If(TypeOf x Is Long, CInt(x), If(TypeOf x Is Double, CDec(x), x))
        complete = True
    End Sub

    Private Shared Sub Register(name As String, argc As Integer, f As Func(Of Object(), Object))
        SQLiteFunction.RegisterFunction(name, argc, FunctionType.Scalar, Nothing,
            New SQLiteInvokeDelegate(Function(p, a) f(a)), Nothing)
    End Sub

    ' SQL Server's CHARINDEX: 1-based position of what in text from start, 0 if absent; case-insensitive.
    Private Shared Function CharIndex(what As Object, text As Object, start As Integer) As Object
        If IsDBNull(what) OrElse IsDBNull(text) Then Return DBNull.Value
        Return CStr(text).IndexOf(CStr(what), Math.Max(start, 1) - 1, StringComparison.OrdinalIgnoreCase) + 1
    End Function

    Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
        If serviceType IsNot GetType(DbProviderServices) Then Return Nothing
        Return Type.GetType("System.Data.SQLite.Linq.SQLiteProviderServices, System.Data.SQLite.Linq", True) _
            .GetField("Instance", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
    End Function

    Public Overrides Function CreateConnection() As DbConnection
        Return SQLiteFactory.Instance.CreateConnection()
    End Function
    Public Overrides Function CreateCommand() As DbCommand
        Return SQLiteFactory.Instance.CreateCommand()
    End Function
    Public Overrides Function CreateParameter() As DbParameter
        Return SQLiteFactory.Instance.CreateParameter()
    End Function
    Public Overrides Function CreateConnectionStringBuilder() As DbConnectionStringBuilder
        Return SQLiteFactory.Instance.CreateConnectionStringBuilder()
    End Function
    Public Overrides Function CreateCommandBuilder() As DbCommandBuilder
        Return SQLiteFactory.Instance.CreateCommandBuilder()
    End Function
    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return SQLiteFactory.Instance.CreateDataAdapter()
    End Function
End Class
