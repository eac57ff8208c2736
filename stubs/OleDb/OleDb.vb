' Stand-in for System.Data.OleDb with the Jet 4.0 provider (Access .mdb), which Mono does not have:
' the OleDb classes Tormeza names, with the members it calls, hand the SQL on to SQLite through
' Mono.Data.Sqlite and give back what Jet gave: "?" bound by position, True/False stored as 1/0,
' short dates and times stored in one form, LEN(), Int32/Boolean/DateTime/String/DBNull values.
' The database file (Data Source) holds SQLite; the rest of the connection string is left aside.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim b As New SqliteConnectionStringBuilder()
            For Each parte As String In connectionString.Split(";"c)
                Dim kv() As String = parte.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    b.DataSource = kv(1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            ' Jet does not create a missing file: opening fails instead.
            b.FailIfMissing = True
            Me.Sqlite = New SqliteConnection(b.ToString())
        End Sub

        Public Sub Open()
            Me.Sqlite.Open()
        End Sub

        Public Sub Dispose()
            Me.Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Lista As New List(Of OleDbParameter)

        ' The name is ignored: as in Jet, parameters bind to the "?" marks in the order they are added.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Me.Lista.Add(p)
            Return p
        End Function

        ' The value set afterwards decides the stored form (a Date goes in as a date).
        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Me.AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly testo As String
        Private ReadOnly con As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.testo = cmdText
            Me.con = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Me.Traduci()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = Me.Traduci()
                Return New OleDbDataReader(cmd)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Date and time in the one form stored for every date column.
        Private Shared Function DataDB(ByVal d As Date) As String
            If d.Year = 1 Then d = New Date(1899, 12, 30).Add(d.TimeOfDay)
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ' Rewrites the Jet SQL for SQLite: outside quotes True/False become 1/0, LEN( becomes LENGTH(
        ' and each "?" becomes @pN; a quoted literal in the current culture's short date or short
        ' time format becomes the stored date form.
        Private Function Traduci() As SqliteCommand
            Dim n As Integer = 0
            Dim fc As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            Dim sql As String = Regex.Replace(Me.testo, "'(?:[^']|'')*'?|\b(?:True|False)\b|\bLEN\s*\(|\?",
                Function(m As Match) As String
                    Dim t As String = m.Value
                    Dim d As Date
                    If t.StartsWith("'") Then
                        If t.Length > 2 AndAlso Date.TryParseExact(t.Substring(1, t.Length - 2), New String() {fc.ShortDatePattern, fc.ShortTimePattern},
                                                                   CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault, d) Then Return "'" & DataDB(d) & "'"
                        Return t
                    End If
                    If t = "?" Then
                        n += 1
                        Return "@p" & n
                    End If
                    If t.StartsWith("L", StringComparison.OrdinalIgnoreCase) Then Return "LENGTH("
                    Return If(t.Equals("True", StringComparison.OrdinalIgnoreCase), "1", "0")
                End Function, RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Me.con.Sqlite)
            For i As Integer = 0 To Me.Parameters.Lista.Count - 1
                Dim v As Object = Me.Parameters.Lista(i).Value
                If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                If TypeOf v Is Date Then v = DataDB(CDate(v))
                cmd.Parameters.AddWithValue("@p" & (i + 1), If(v, DBNull.Value))
            Next
            Return cmd
        End Function
    End Class

    ' The rows are read whole when the command runs, so other commands may run on the same
    ' connection while this reader is still open.
    Public Class OleDbDataReader
        Friend ReadOnly Nomi() As String
        Friend ReadOnly Tipi() As Type
        Friend ReadOnly Righe As New List(Of Object())
        Private riga As Integer = -1

        Friend Sub New(ByVal cmd As SqliteCommand)
            Using r As SqliteDataReader = cmd.ExecuteReader()
                ReDim Me.Nomi(r.FieldCount - 1)
                ReDim Me.Tipi(r.FieldCount - 1)
                For i As Integer = 0 To r.FieldCount - 1
                    Me.Nomi(i) = r.GetName(i)
                    ' The type comes from the column's declared type in the schema.
                    Dim dich As String = r.GetDataTypeName(i).ToUpperInvariant()
                    If dich.Contains("BOOL") Then
                        Me.Tipi(i) = GetType(Boolean)
                    ElseIf dich.Contains("DATE") OrElse dich.Contains("TIME") Then
                        Me.Tipi(i) = GetType(Date)
                    ElseIf dich.Contains("INT") Then
                        Me.Tipi(i) = GetType(Integer)
                    ElseIf dich.Contains("CHAR") OrElse dich.Contains("TEXT") Then
                        Me.Tipi(i) = GetType(String)
                    End If
                Next
                While r.Read()
                    Dim valori(r.FieldCount - 1) As Object
                    For i As Integer = 0 To r.FieldCount - 1
                        Dim v As Object = r.GetValue(i)
                        If TypeOf v Is Long Then v = CInt(v)
                        If v IsNot DBNull.Value Then
                            If Me.Tipi(i) Is GetType(Boolean) Then
                                v = Convert.ToBoolean(v)
                            ElseIf Me.Tipi(i) Is GetType(Date) AndAlso TypeOf v Is String Then
                                v = Date.Parse(CStr(v), CultureInfo.InvariantCulture)
                            ElseIf Me.Tipi(i) Is Nothing Then
                                ' COUNT, MAX or a constant: the type of the first value.
                                Me.Tipi(i) = v.GetType()
                            End If
                        End If
                        valori(i) = v
                    Next
                    Me.Righe.Add(valori)
                End While
            End Using
            For i As Integer = 0 To Me.Tipi.Length - 1
                If Me.Tipi(i) Is Nothing Then Me.Tipi(i) = GetType(String)
            Next
        End Sub

        Public Function Read() As Boolean
            Me.riga += 1
            Return Me.riga < Me.Righe.Count
        End Function

        Public Sub Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = Array.FindIndex(Me.Nomi, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Me.Righe(Me.riga)(i)
            End Get
        End Property

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return Me.Righe(Me.riga)(ordinal) Is DBNull.Value
        End Function

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return DirectCast(Me.Righe(Me.riga)(ordinal), Integer)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return DirectCast(Me.Righe(Me.riga)(ordinal), String)
        End Function

        Public Function GetDateTime(ByVal ordinal As Integer) As Date
            Return DirectCast(Me.Righe(Me.riga)(ordinal), Date)
        End Function

        Public Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return DirectCast(Me.Righe(Me.riga)(ordinal), Boolean)
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Fills the table "Table" with columns of the declared types; a name selected twice gets
        ' a number, as AreaCodGru and AreaCodGru1.
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim r As OleDbDataReader = Me.SelectCommand.ExecuteReader()
            Dim dt As DataTable = If(dataSet.Tables("Table"), dataSet.Tables.Add("Table"))
            If dt.Columns.Count = 0 Then
                For i As Integer = 0 To r.Nomi.Length - 1
                    Dim nome As String = r.Nomi(i)
                    Dim k As Integer = 0
                    While dt.Columns.Contains(nome)
                        k += 1
                        nome = r.Nomi(i) & k
                    End While
                    dt.Columns.Add(nome, r.Tipi(i))
                Next
            End If
            For Each valori As Object() In r.Righe
                dt.Rows.Add(valori)
            Next
            Return r.Righe.Count
        End Function

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
