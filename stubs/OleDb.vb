' Stand-in for the OLE DB classes of System.Data.OleDb that Module1 uses: Mono has no OLE DB and the
' Jet engine can't be had here. It hands the work on to SQLite (Mono.Data.Sqlite, part of Mono), and
' does with Module1's SQL what Jet does: parameters bind by position, "delete t from t" deletes, = and
' LIKE ignore case and LIKE matches a date as its short date text. It stands outside any namespace, so
' that Module1's unqualified names bind to it before its Imports.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Public Property ConnectionString As String
    Friend Sqlite As SqliteConnection
    Friend Readers As New List(Of SqliteDataReader)

    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(JetLike))
        SqliteFunction.RegisterFunction(GetType(JetNoCase))
    End Sub

    Public Sub Open()
        If Sqlite IsNot Nothing Then Throw New InvalidOperationException("La conexión ya está abierta.")
        Dim archivo As String = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        Sqlite = New SqliteConnection("Data Source=" & archivo.Trim().Replace("\"c, IO.Path.DirectorySeparatorChar))
        Sqlite.Open()
    End Sub

    ' Closing ends the readers left open, as OLE DB does.
    Public Sub Close()
        For Each lector In Readers
            lector.Close()
        Next
        Readers.Clear()
        If Sqlite IsNot Nothing Then Sqlite.Close()
        Sqlite = Nothing
    End Sub
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property Connection As OleDbConnection
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
        CommandText = sql
        Connection = conexion
    End Sub

    ' Each @name is a placeholder filled by position, in the order in which the values were added.
    Friend Function Preparar() As SqliteCommand
        Dim sql As String = Regex.Replace(CommandText, "@\w+", "?")
        sql = Regex.Replace(sql, "^\s*delete\s+\w+\s+from\s", "DELETE FROM ", RegexOptions.IgnoreCase)
        Dim comando As New SqliteCommand(sql, Connection.Sqlite)
        For Each valor In Parameters.Valores
            If TypeOf valor Is Date Then valor = CDate(valor).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            comando.Parameters.Add(New SqliteParameter With {.Value = valor})
        Next
        Return comando
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return Preparar().ExecuteNonQuery()
    End Function

    Public Function ExecuteScalar() As Object
        Return Preparar().ExecuteScalar()
    End Function

    Public Function ExecuteReader() As OleDbDataReader
        Dim lector As SqliteDataReader = Preparar().ExecuteReader()
        Connection.Readers.Add(lector)
        Return New OleDbDataReader(lector)
    End Function
End Class

Public Class OleDbParameterCollection
    Friend Valores As New List(Of Object)

    Public Sub AddWithValue(ByVal nombre As String, ByVal valor As Object)
        Valores.Add(valor)
    End Sub
End Class

Public Class OleDbDataReader
    Private ReadOnly lector As SqliteDataReader

    Friend Sub New(ByVal lector As SqliteDataReader)
        Me.lector = lector
    End Sub

    Public Function Read() As Boolean
        Return lector.Read()
    End Function

    Public Sub Close()
        lector.Close()
    End Sub

    Default Public ReadOnly Property Item(ByVal columna As String) As Object
        Get
            Return lector(columna)
        End Get
    End Property
End Class

Public Class OleDbDataAdapter
    Implements IDisposable
    Public Property SelectCommand As OleDbCommand

    Public Sub New(ByVal sql As String, ByVal conexion As OleDbConnection)
        SelectCommand = New OleDbCommand(sql, conexion)
    End Sub

    Public Function Fill(ByVal tabla As DataTable) As Integer
        Using adaptador As New SqliteDataAdapter(SelectCommand.Preparar())
            Return adaptador.Fill(tabla)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

' Jet's LIKE: case is ignored, a number matches its digits and a date its text in the short date of
' the machine, as Jet writes it.
<SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class JetLike
    Inherits SqliteFunction

    Public Overrides Function Invoke(ByVal args() As Object) As Object
        If TypeOf args(1) Is DBNull Then Return DBNull.Value
        Dim valor As String = Convert.ToString(args(1), CultureInfo.InvariantCulture)
        Dim fecha As Date
        If Date.TryParseExact(valor, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then valor = CStr(fecha)
        Dim patron As String = Regex.Escape(CStr(args(0))).Replace("%", ".*").Replace("_", ".")
        Return If(Regex.IsMatch(valor, "^" & patron & "$", RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
    End Function
End Class

' Jet's = on text: case is ignored for every letter, not only A to Z as in SQLite's own NOCASE, which
' this replaces for the columns that schema.sql marks with it.
<SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
Public Class JetNoCase
    Inherits SqliteFunction

    Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
        Return String.Compare(param1, param2, CultureInfo.CurrentCulture, CompareOptions.IgnoreCase)
    End Function
End Class
