' Stand-in for the Jet OLE DB provider (System.Data.OleDb), handing the work to SQLite through
' Mono.Data.Sqlite (Mono's own OleDb throws NotImplementedException). database.mdb is an SQLite
' file here; when it is missing, Open creates it from schema.sql in the same folder. SQL passes
' through JetSql.Translate, "?" parameters bind by position and their names are ignored.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Implements IDisposable

        Private sqlite As SqliteConnection

        Shared Sub New()
            JetFunctions.Register()
        End Sub

        ''' <summary>A Jet connection string; only its Data Source (the .mdb path) is used.</summary>
        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>Throws InvalidOperationException when already open, as Jet does.</summary>
        Public Sub Open()
            If sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim file As String = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            file = file.Replace("\"c, Path.DirectorySeparatorChar)
            Dim schema As String = Nothing
            If Not IO.File.Exists(file) Then schema = IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(file), "schema.sql"))

            sqlite = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = file, .Pooling = False}.ConnectionString)
            sqlite.Open()
            If schema Is Nothing Then Return
            Try
                Using create As New SqliteCommand(schema, sqlite)
                    create.ExecuteNonQuery()
                End Using
            Catch
                Close()
                IO.File.Delete(file)
                Throw
            End Try
        End Sub

        Public Sub Close()
            If sqlite Is Nothing Then Return
            sqlite.Dispose()
            sqlite = Nothing
        End Sub

        ''' <summary>Closes and, as Jet's provider does, clears the connection string: a later Open fails.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            ConnectionString = ""
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Handle.BeginTransaction())
        End Function

        ''' <summary>The open SQLite connection.</summary>
        Friend ReadOnly Property Handle As SqliteConnection
            Get
                If sqlite Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
                Return sqlite
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbTransaction
        Private ReadOnly sqlite As SqliteTransaction

        Friend Sub New(ByVal transaction As SqliteTransaction)
            sqlite = transaction
        End Sub

        Public Sub Commit()
            sqlite.Commit()
        End Sub

        Public Sub Rollback()
            sqlite.Rollback()
        End Sub
    End Class

    Public NotInheritable Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits Collection(Of OleDbParameter)

        ''' <summary>Adds a value for the next "?"; the name is kept but not used for binding.</summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(parameter)
            Return parameter
        End Function
    End Class

    Public NotInheritable Class OleDbCommand
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        ''' <summary>Kept for the callers; SQLite's transaction belongs to the connection.</summary>
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = CreateSqliteCommand()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Return New OleDbDataReader(CreateSqliteCommand(), behavior)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>The translated SQL on the open connection, with the values bound in order.</summary>
        Friend Function CreateSqliteCommand() As SqliteCommand
            Dim command As New SqliteCommand(JetSql.Translate(CommandText), Connection.Handle)
            For Each parameter As OleDbParameter In Parameters
                command.Parameters.Add(New SqliteParameter With {.Value = JetSql.ParameterValue(parameter.Value)})
            Next
            Return command
        End Function
    End Class

    Public NotInheritable Class OleDbDataReader
        Private ReadOnly command As SqliteCommand
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal command As SqliteCommand, ByVal behavior As CommandBehavior)
            Me.command = command
            Try
                reader = command.ExecuteReader(behavior)
            Catch
                command.Dispose()
                Throw
            End Try
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return reader.GetValue(ordinal)
        End Function

        Public Sub Close()
            reader.Close()
            command.Dispose()
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Implements IDisposable

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Property SelectCommand As OleDbCommand

        ''' <summary>Fills the table "Table" of the DataSet; returns the number of rows added.</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        ''' <summary>
        ''' Adds the rows, and the columns the table lacks, typed by ColumnType or, when all values
        ''' are Null, by the declared type. The connection is opened and closed again if it was
        ''' closed, as OleDb does.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = connection.State = ConnectionState.Closed
            If wasClosed Then connection.Open()
            Try
                Using command As SqliteCommand = SelectCommand.CreateSqliteCommand(), reader As SqliteDataReader = command.ExecuteReader()
                    Dim names(reader.FieldCount - 1) As String
                    Dim declared(reader.FieldCount - 1) As Type
                    Dim taken As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To names.Length - 1
                        names(i) = reader.GetName(i)
                        If names(i) = "" OrElse taken.Contains(names(i)) Then names(i) = "Expr" & (1000 + i)
                        taken.Add(names(i))
                        declared(i) = reader.GetFieldType(i)
                    Next
                    Dim rows As New List(Of Object())
                    While reader.Read()
                        Dim values(names.Length - 1) As Object
                        reader.GetValues(values)
                        rows.Add(values)
                    End While

                    For i As Integer = 0 To names.Length - 1
                        Dim dataType As Type = If(ColumnType(rows, i), declared(i))
                        If Not dataTable.Columns.Contains(names(i)) Then dataTable.Columns.Add(names(i), dataType)
                    Next
                    For Each values As Object() In rows
                        Dim row As DataRow = dataTable.NewRow()
                        For i As Integer = 0 To names.Length - 1
                            row(names(i)) = values(i)
                        Next
                        dataTable.Rows.Add(row)
                        row.AcceptChanges()
                    Next
                    Return rows.Count
                End Using
            Finally
                If wasClosed Then connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' The type of the column's values: Double when whole and fractional numbers mix, Object for
        ''' other mixes, Nothing when all are Null. Text that is all ISO-8601 dates, as SQLite gives
        ''' for Max(date) where Jet gives a Date, is turned into Dates.
        ''' </summary>
        Private Shared Function ColumnType(ByVal rows As List(Of Object()), ByVal column As Integer) As Type
            Dim found As Type = Nothing
            Dim allDates As Boolean = True
            For Each values As Object() In rows
                If TypeOf values(column) Is DBNull Then Continue For
                Dim t As Type = values(column).GetType()
                If found Is Nothing OrElse found Is t Then
                    found = t
                ElseIf (found Is GetType(Long) OrElse found Is GetType(Double)) AndAlso (t Is GetType(Long) OrElse t Is GetType(Double)) Then
                    found = GetType(Double)
                Else
                    Return GetType(Object)
                End If
                allDates = allDates AndAlso t Is GetType(String) AndAlso Date.TryParseExact(CStr(values(column)), JetSql.IsoFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, Nothing)
            Next
            If found IsNot GetType(String) OrElse Not allDates Then Return found
            For Each values As Object() In rows
                If TypeOf values(column) Is String Then values(column) = Date.ParseExact(CStr(values(column)), JetSql.IsoFormat, CultureInfo.InvariantCulture)
            Next
            Return GetType(Date)
        End Function
    End Class
End Namespace
