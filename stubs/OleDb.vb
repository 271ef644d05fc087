' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not have.
' The .mdb files are SQLite databases made from src/Schema.sql; this file declares the OleDb
' classes the program uses over Mono.Data.Sqlite and turns the program's Jet SQL into SQLite SQL
' when a command runs: #date# literals, LEFT/RIGHT/ISNULL/STR, text compared with numbers, LIKE
' with [x] escapes, positional ? parameters, and the saved queries kept in JetSavedQuery.
' Compiled into Xam12PS.exe only off Windows.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal dbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .OleDbType = dbType}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Db As SqliteConnection
        Private Shared bRegistered As Boolean

        Public Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("接続は既に開いています。")
            Dim m As Match = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            ' Jet answers a connection string without a database file with an authentication
            ' failure, which the program's callers test for and pass over.
            If Not m.Success OrElse m.Groups(1).Value.Trim() = "" Then Throw New InvalidOperationException("No error message available, result code: DB_SEC_E_AUTH_FAILED(0x80040E4D).")
            If Not bRegistered Then
                SqliteFunction.RegisterFunction(GetType(JetLeft))
                SqliteFunction.RegisterFunction(GetType(JetRight))
                SqliteFunction.RegisterFunction(GetType(JetStr))
                SqliteFunction.RegisterFunction(GetType(JetLike))
                bRegistered = True
            End If
            Dim sPath As String = m.Groups(1).Value.Trim().Replace("\", "/")
            Dim c As New SqliteConnection("Data Source=" & sPath & ";FailIfMissing=True")
            c.Open()
            Db = c
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then
                Db.Close()
                Db.Dispose()
                Db = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' Saved query name → its FROM clause (Access keeps these inside the .mdb).
        Friend Function SavedQueries() As Collections.Generic.Dictionary(Of String, String)
            Dim d As New Collections.Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE name='JetSavedQuery'", Db)
                If cmd.ExecuteScalar() Is Nothing Then Return d
            End Using
            Using cmd As New SqliteCommand("SELECT Name, FromSql FROM JetSavedQuery", Db)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        d(r.GetString(0)) = r.GetString(1)
                    End While
                End Using
            End Using
            Return d
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = MakeCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Friend Function MakeCommand() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Db Is Nothing Then Throw New InvalidOperationException("接続が開いていません。")
            ' Unlike the real command, which hands CommandText to the provider as it is, the text
            ' is rewritten into SQLite SQL on every execution, and the saved-query table is read
            ' again from the open database each time.
            Dim cmd As New SqliteCommand(JetSql.ToSqlite(CommandText, Connection.SavedQueries()), Connection.Db)
            For Each p As OleDbParameter In Parameters
                Dim v As Object = If(p.Value, DBNull.Value)
                If TypeOf v Is Date Then v = CDate(v).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
                ' Each parameter is bound by position with only its value, as ? placeholders are
                ' in OleDb. Its name and OleDbType are ignored in this stub, unlike OleDb, which
                ' binds by the given OleDbType. A value of Nothing goes as DBNull, and a Date goes
                ' as yyyy/MM/dd HH:mm:ss text.
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Dispose does nothing in this stub, unlike the real OleDbCommand. The SqliteCommand that
        ''' runs the SQL is made and disposed inside each call, so this object holds nothing that
        ''' needs releasing.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Opens and closes a closed connection; leaves an open one open. Columns come in SELECT
        ' order; a repeated name gets 1, 2, … appended; BIT reads as Boolean, JETDATE as Date.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim bOpened As Boolean = False
            If conn.Db Is Nothing Then conn.Open() : bOpened = True
            Dim iCount As Integer = 0
            Try
                Dim dt As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
                Using cmd As SqliteCommand = SelectCommand.MakeCommand()
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Dim cols(r.FieldCount - 1) As DataColumn
                        Dim bDate(r.FieldCount - 1) As Boolean
                        For i As Integer = 0 To r.FieldCount - 1
                            Dim sName As String = r.GetName(i)
                            Dim sBase As String = sName
                            Dim n As Integer = 1
                            While Array.Exists(cols, Function(c) c IsNot Nothing AndAlso String.Equals(c.ColumnName, sName, StringComparison.OrdinalIgnoreCase))
                                sName = sBase & n : n += 1
                            End While
                            bDate(i) = String.Equals(r.GetDataTypeName(i), "JETDATE", StringComparison.OrdinalIgnoreCase)
                            If dt.Columns.Contains(sName) Then
                                cols(i) = dt.Columns(sName)
                            Else
                                Dim t As Type = GetType(Object)
                                If bDate(i) Then
                                    t = GetType(Date)
                                ElseIf r.GetDataTypeName(i) <> "" Then
                                    t = r.GetFieldType(i)
                                End If
                                cols(i) = dt.Columns.Add(sName, t)
                            End If
                        Next
                        While r.Read()
                            Dim row As DataRow = dt.NewRow()
                            For i As Integer = 0 To r.FieldCount - 1
                                Dim v As Object = If(r.IsDBNull(i), DBNull.Value, If(bDate(i), r.GetString(i), r.GetValue(i)))
                                If bDate(i) AndAlso Not r.IsDBNull(i) Then v = JetSql.ParseDate(CStr(v))
                                row(cols(i)) = If(v, DBNull.Value)
                            Next
                            dt.Rows.Add(row)
                            iCount += 1
                        End While
                    End Using
                End Using
            Finally
                If bOpened Then conn.Close()
            End Try
            Return iCount
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Jet SQL → SQLite SQL, outside string literals only.
    Friend Module JetSql
        Private ReadOnly DateFormats() As String = {"yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd H:mm:ss", "yyyy/MM/dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}

        Public Function ParseDate(ByVal s As String) As Object
            Dim d As Date
            If Date.TryParseExact(s.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return DBNull.Value
        End Function

        Public Function ToSqlite(ByVal sql As String, ByVal savedQueries As Collections.Generic.Dictionary(Of String, String)) As String
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < sql.Length
                If sql(i) = "'"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 2 : Continue While
                            Exit While
                        End If
                        j += 1
                    End While
                    sb.Append(DateText(sql.Substring(i, Math.Min(j + 1, sql.Length) - i)))
                    i = j + 1
                Else
                    Dim j As Integer = sql.IndexOf("'"c, i)
                    If j < 0 Then j = sql.Length
                    sb.Append(ConvertCode(sql.Substring(i, j - i), savedQueries))
                    i = j
                End If
            End While
            Return QuoteNumberAfterLeftRight(sb.ToString())
        End Function

        ' Jet keeps a date given as text ('2012/04/01 9:05:00', VB's general date) as a date; here
        ' it is written with two-digit hours so that it sorts as a date.
        Private Function DateText(ByVal sLiteral As String) As String
            If Not Regex.IsMatch(sLiteral, "^'\d{4}/\d{1,2}/\d{1,2} \d{1,2}:\d{2}:\d{2}'$") Then Return sLiteral
            Dim v As Object = ParseDate(sLiteral.Trim("'"c))
            If v Is DBNull.Value Then Return sLiteral
            Return "'" & CDate(v).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function

        Private Function ConvertCode(ByVal s As String, ByVal savedQueries As Collections.Generic.Dictionary(Of String, String)) As String
            ' #date# → 'yyyy/MM/dd[ HH:mm:ss]'
            s = Regex.Replace(s, "#([^#]+)#", Function(m)
                                                  Dim v As Object = ParseDate(m.Groups(1).Value)
                                                  If v Is DBNull.Value Then Return m.Value
                                                  Dim d As Date = CDate(v)
                                                  Return "'" & d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"), CultureInfo.InvariantCulture) & "'"
                                              End Function)
            s = Regex.Replace(s, "\b(LEFT|RIGHT)\s*\(", "JET$1(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bISNULL\s*\(([^()]*)\)", "($1 IS NULL)", RegexOptions.IgnoreCase)
            For Each kv In savedQueries
                s = Regex.Replace(s, "(?<![\w.])" & Regex.Escape(kv.Key) & "(?![\w])", kv.Value.Replace("$", "$$"))
            Next
            Return s
        End Function

        ' Jet compares LEFT(..)/RIGHT(..) text with a number by value; SQLite needs the number as text.
        Private Function QuoteNumberAfterLeftRight(ByVal s As String) As String
            Return Regex.Replace(s, "(JET(?:LEFT|RIGHT)\((?:[^()']|\([^()']*\))*\))\s*=\s*(\d+)\b", "$1='$2'")
        End Function

        Public Function JetText(ByVal v As Object) As String
            If v Is Nothing OrElse v Is DBNull.Value Then Return Nothing
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Module

    <SqliteFunction(Name:="JETLEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim s As String = JetText(args(0))
            If s Is Nothing Then Return DBNull.Value
            Return s.Substring(0, Math.Min(s.Length, CInt(args(1))))
        End Function
    End Class

    <SqliteFunction(Name:="JETRIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetRight
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim s As String = JetText(args(0))
            If s Is Nothing Then Return DBNull.Value
            Dim n As Integer = Math.Min(s.Length, CInt(args(1)))
            Return s.Substring(s.Length - n)
        End Function
    End Class

    ' VBA Str: a leading space for a number that is not negative.
    <SqliteFunction(Name:="STR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim s As String = JetText(args(0))
            If s Is Nothing Then Return DBNull.Value
            Return If(s.StartsWith("-"), s, " " & s)
        End Function
    End Class

    ' Jet (ANSI-92) LIKE: % and _ wildcards, [..] and [!..] character lists, case ignored.
    <SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLike
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim sPattern As String = JetText(args(0))
            Dim sValue As String = JetText(args(1))
            If sPattern Is Nothing OrElse sValue Is Nothing Then Return DBNull.Value
            Dim re As New StringBuilder("^")
            Dim i As Integer = 0
            While i < sPattern.Length
                Dim c As Char = sPattern(i)
                If c = "%"c Then
                    re.Append(".*")
                ElseIf c = "_"c Then
                    re.Append(".")
                ElseIf c = "["c AndAlso sPattern.IndexOf("]"c, i + 1) > i + 1 Then
                    Dim j As Integer = sPattern.IndexOf("]"c, i + 2)
                    Dim sSet As String = sPattern.Substring(i + 1, j - i - 1)
                    Dim bNot As Boolean = sSet.StartsWith("!") AndAlso sSet.Length > 1
                    If bNot Then sSet = sSet.Substring(1)
                    re.Append(If(bNot, "[^", "[")).Append(sSet.Replace("\", "\\").Replace("[", "\[").Replace("^", "\^")).Append("]")
                    i = j
                Else
                    re.Append(Regex.Escape(c.ToString()))
                End If
                i += 1
            End While
            re.Append("$")
            Return If(Regex.IsMatch(sValue, re.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
        End Function
    End Class

End Namespace
