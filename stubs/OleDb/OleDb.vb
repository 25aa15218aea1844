' Stand-in for the Access database engine (the ACE OLE DB provider), which Mono does not have:
' its System.Data.OleDb throws "OleDb is not implemented". These types take the place of
' System.Data's OleDb types inside the program and hand every statement on to SQLite through
' Mono.Data.Sqlite. The .accdb files they open are SQLite files made from the SQL text in src/Data.
' Only what the program calls is here, and it keeps the ACE rules the program relies on:
' the Data Source file must exist, Open on an open connection throws, each ? and each @name
' takes the next parameter in the order they were added, a parameter without a value is refused,
' one typed Integer takes only a number, and the Access SQL of the program's
' statements (& joins, TOP n, DELETE *, a bare name in a VALUES list, VAL, IsNumeric, UCASE)
' is rewritten for SQLite.
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        VarChar = 200
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Friend Inner As SqliteConnection
        Friend ReadOnly OpenReaders As New List(Of OleDbDataReader)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(ValFunction))
            SqliteFunction.RegisterFunction(GetType(IsNumericFunction))
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>
        ''' The Data Source part of the connection string, with its backslashes turned into this
        ''' system's separator.
        ''' </summary>
        Friend ReadOnly Property DataSource As String
            Get
                For Each part As String In ConnectionString.Split(";"c)
                    Dim pair = part.Split(New Char() {"="c}, 2)
                    If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return pair(1).Trim().Replace("\"c, Path.DirectorySeparatorChar)
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Sub Open()
            If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            If Not File.Exists(DataSource) Then Throw New FileNotFoundException($"Could not find file '{DataSource}'.", DataSource)
            Dim connection As New SqliteConnection("Data Source=" & DataSource & ";Version=3")
            connection.Open()
            Inner = connection
        End Sub

        ''' <summary>
        ''' Closes the readers still open on the connection first, as ACE does.
        ''' </summary>
        Public Sub Close()
            For Each reader In OpenReaders.ToArray()
                reader.Close()
            Next
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Private ReadOnly inner As SqliteTransaction

        Friend Sub New(transaction As SqliteTransaction)
            inner = transaction
        End Sub

        Public Sub Commit()
            inner.Commit()
        End Sub

        Public Sub Rollback()
            inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly list As New List(Of OleDbParameter)

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter With {.ParameterName = name, .Value = value}
            list.Add(parameter)
            Return parameter
        End Function

        Public Function Add(name As String, type As OleDbType) As OleDbParameter
            Dim parameter As New OleDbParameter With {.ParameterName = name, .OleDbType = type}
            list.Add(parameter)
            Return parameter
        End Function

        Default Public ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(commandText, connection)
            Me.Transaction = transaction
        End Sub

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>
        ''' Builds the SQLite command: the text rewritten, then one value for each placeholder, taken
        ''' in the order the parameters were added. Parameters beyond the placeholders are ignored.
        ''' </summary>
        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            End If
            Dim placeholders As Integer
            Dim command As New SqliteCommand(AccessSql.ToSqlite(CommandText, placeholders), Connection.Inner)
            If placeholders > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            For i As Integer = 0 To placeholders - 1
                ' As under ACE, a parameter with no value (Nothing, not DBNull) is refused, and one
                ' typed Integer is converted, so text that is no number fails.
                Dim value As Object = Parameters(i).Value
                If value Is Nothing Then Throw New InvalidOperationException($"Parameter {Parameters(i).ParameterName} has no default value.")
                If Parameters(i).OleDbType = OleDbType.Integer AndAlso Not IsDBNull(value) Then value = Convert.ToInt32(value)
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command = Prepare()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using command = Prepare()
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim command = Prepare()
            Return New OleDbDataReader(command, command.ExecuteReader(), Connection)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Reads all its rows when it is made and lets the SQLite statement go, so that an open reader
    ''' keeps no lock on the file: under ACE a reader left open does not stop another connection
    ''' from writing.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly names As New List(Of String)
        Private ReadOnly types As New List(Of Type)
        Private ReadOnly rows As New Queue(Of Object())
        Private current As Object()
        Private ReadOnly connection As OleDbConnection

        Friend Sub New(command As SqliteCommand, reader As SqliteDataReader, connection As OleDbConnection)
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
                types.Add(reader.GetFieldType(i))
            Next
            While reader.Read()
                rows.Enqueue(Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetValue(i)).ToArray())
            End While
            reader.Dispose()
            command.Dispose()
            Me.connection = connection
            connection.OpenReaders.Add(Me)
        End Sub

        Public Function Read() As Boolean
            If Not connection.OpenReaders.Contains(Me) Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            current = If(rows.Count > 0, rows.Dequeue(), Nothing)
            Return current IsNot Nothing
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return names.Count
            End Get
        End Property

        Public Function GetName(index As Integer) As String
            Return names(index)
        End Function

        Public Function GetFieldType(index As Integer) As Type
            Return types(index)
        End Function

        Public Function GetValue(index As Integer) As Object
            Return current(index)
        End Function

        Public Function IsDBNull(index As Integer) As Boolean
            Return TypeOf current(index) Is DBNull
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return current(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                For i As Integer = 0 To names.Count - 1
                    If names(i).Equals(name, StringComparison.OrdinalIgnoreCase) Then Return current(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Sub Close()
            rows.Clear()
            connection.OpenReaders.Remove(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, connection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, connection)
        End Sub

        Public Property SelectCommand As OleDbCommand

        Public Function Fill(dataSet As DataSet, tableName As String) As Integer
            If Not dataSet.Tables.Contains(tableName) Then dataSet.Tables.Add(tableName)
            Return Fill(dataSet.Tables(tableName))
        End Function

        ''' <summary>
        ''' Adds the rows to the table. A result column goes into the table's column of the same name
        ''' (any case), or into a new column; a name met again gets a number, as areaid1.
        ''' A closed connection is opened for the fill and closed again.
        ''' </summary>
        Public Function Fill(table As DataTable) As Integer
            Dim connection = SelectCommand.Connection
            Dim wasClosed = connection.State = ConnectionState.Closed
            If wasClosed Then connection.Open()
            Dim count As Integer = 0
            Try
                Using reader = SelectCommand.ExecuteReader()
                    Dim columns As New List(Of DataColumn)
                    For i As Integer = 0 To reader.FieldCount - 1
                        Dim name = reader.GetName(i)
                        Dim unique = name
                        Dim n = 0
                        While columns.Any(Function(c) c.ColumnName.Equals(unique, StringComparison.OrdinalIgnoreCase))
                            n += 1
                            unique = name & n
                        End While
                        If Not table.Columns.Contains(unique) Then table.Columns.Add(unique, If(reader.GetFieldType(i), GetType(Object)))
                        columns.Add(table.Columns(unique))
                    Next
                    While reader.Read()
                        Dim row = table.NewRow()
                        For i As Integer = 0 To columns.Count - 1
                            row(columns(i)) = reader.GetValue(i)
                        Next
                        table.Rows.Add(row)
                        count += 1
                    End While
                End Using
            Finally
                If wasClosed Then connection.Close()
            End Try
            table.AcceptChanges()
            Return count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Rewrites the Access SQL of the program's statements for SQLite.
    ''' </summary>
    Friend Module AccessSql

        Public Function ToSqlite(sql As String, ByRef placeholders As Integer) As String
            Dim atoms = Split(sql)
            Dim words = atoms.Select(Function(a) a.ToUpperInvariant()).ToList()
            Dim wrap As New HashSet(Of Integer)
            For i As Integer = 0 To atoms.Count - 1
                If atoms(i) = "&" Then
                    wrap.Add(NextAtom(atoms, i, -1))
                    wrap.Add(NextAtom(atoms, i, 1))
                End If
            Next
            Dim output As New StringBuilder()
            Dim limit As String = Nothing
            Dim valuesDepth As Integer = -1
            Dim depth As Integer = 0
            placeholders = 0
            For i As Integer = 0 To atoms.Count - 1
                Dim atom = atoms(i)
                If atom = "(" Then depth += 1
                If atom = ")" Then
                    depth -= 1
                    If depth = valuesDepth Then valuesDepth = -1
                End If
                If words(i) = "VALUES" Then valuesDepth = depth
                Dim isName = atom <> "" AndAlso (Char.IsLetter(atom(0)) OrElse atom(0) = "_"c)
                If atom = "?" OrElse atom.StartsWith("@") OrElse (isName AndAlso valuesDepth >= 0 AndAlso depth > valuesDepth AndAlso words(i) <> "NULL") Then
                    atom = "?"
                    placeholders += 1
                ElseIf words(i) = "TOP" Then
                    limit = atoms(NextAtom(atoms, i, 1))
                    atoms(NextAtom(atoms, i, 1)) = ""
                    atom = ""
                ElseIf atom = "*" AndAlso words(NextAtom(atoms, i, -1)) = "DELETE" Then
                    atom = ""
                ElseIf words(i) = "UCASE" Then
                    atom = "UPPER"
                ElseIf atom = "&" Then
                    atom = "||"
                End If
                output.Append(If(wrap.Contains(i), "IFNULL(" & atom & ",'')", atom))
            Next
            If limit IsNot Nothing Then output.Append(" LIMIT " & limit)
            Return output.ToString()
        End Function

        Private Function NextAtom(atoms As List(Of String), index As Integer, direction As Integer) As Integer
            Dim i = index + direction
            While i >= 0 AndAlso i < atoms.Count AndAlso String.IsNullOrWhiteSpace(atoms(i))
                i += direction
            End While
            Return Math.Max(0, Math.Min(i, atoms.Count - 1))
        End Function

        ''' <summary>
        ''' Splits the text into atoms: a quoted string, a name with its dotted parts ([v].[nm],
        ''' voterlist.*), a number, a @name, a run of white space, or a single other character.
        ''' </summary>
        Private Function Split(sql As String) As List(Of String)
            Dim atoms As New List(Of String)
            Dim i As Integer = 0
            While i < sql.Length
                Dim start = i
                Dim c = sql(i)
                If c = "'"c Then
                    i += 1
                    While i < sql.Length AndAlso Not (sql(i) = "'"c AndAlso (i + 1 >= sql.Length OrElse sql(i + 1) <> "'"c))
                        i += If(sql(i) = "'"c, 2, 1)
                    End While
                    i += 1
                ElseIf Char.IsWhiteSpace(c) Then
                    While i < sql.Length AndAlso Char.IsWhiteSpace(sql(i))
                        i += 1
                    End While
                ElseIf c = "["c OrElse c = "@"c OrElse IsWordChar(c) Then
                    Do
                        If sql(i) = "["c Then
                            i = sql.IndexOf("]"c, i) + 1
                        Else
                            i += 1
                            While i < sql.Length AndAlso IsWordChar(sql(i))
                                i += 1
                            End While
                        End If
                        If i + 1 < sql.Length AndAlso sql(i) = "."c AndAlso (sql(i + 1) = "["c OrElse sql(i + 1) = "*"c OrElse IsWordChar(sql(i + 1))) Then
                            i += 1
                            If sql(i) = "*"c Then
                                i += 1
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                Else
                    i += 1
                End If
                atoms.Add(sql.Substring(start, i - start))
            End While
            Return atoms
        End Function

        Private Function IsWordChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function
    End Module

    ''' <summary>
    ''' Access's VAL: the number at the start of the text, 0 when there is none.
    ''' </summary>
    <SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class ValFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Return Conversion.Val(args(0).ToString())
        End Function
    End Class

    ''' <summary>
    ''' Access's IsNumeric: true when the value reads as a number.
    ''' </summary>
    <SqliteFunction(Name:="ISNUMERIC", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class IsNumericFunction
        Inherits SqliteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Return If(Information.IsNumeric(args(0)), 1L, 0L)
        End Function
    End Class
End Namespace
