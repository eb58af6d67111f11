' Stand-in for System.Data.OleDb with the Jet provider, which Mono does not implement: the
' members this program calls, over SQLite (Mono.Data.Sqlite). A .mdb file here is a SQLite file;
' the SQL is turned from Jet's dialect into SQLite's before it runs.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

Public Class OleDbConnection
    Public Property ConnectionString As String
    Friend Sqlite As SqliteConnection

    ' Opens the file that Data Source names; a missing file fails as it does with Jet.
    Public Sub Open()
        Dim path As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        Sqlite = New SqliteConnection("Data Source=" & path.Replace("\", "/") & ";FailIfMissing=True")
        Sqlite.Open()
    End Sub

    Public Sub Close()
        If Sqlite IsNot Nothing Then Sqlite.Close()
    End Sub
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property Connection As OleDbConnection
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
        Me.CommandText = commandText
        Me.Connection = connection
    End Sub

    Public Function ExecuteReader() As OleDbDataReader
        Return New OleDbDataReader(Jet.Prepare(Connection, CommandText, Parameters.Values).ExecuteReader())
    End Function
End Class

' ? parameters are filled in the order they are added; their names are not used.
Public Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)

    Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
        Values.Add(value)
    End Sub
End Class

' Reads the whole result at once, so no open reader holds a lock on the file.
Public Class OleDbDataReader
    Friend ReadOnly Names As New List(Of String)
    Friend ReadOnly Rows As New List(Of Object())
    Private current As Integer = -1

    Friend Sub New(ByVal reader As SqliteDataReader)
        For i As Integer = 0 To reader.FieldCount - 1
            Names.Add(reader.GetName(i))
        Next
        While reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            reader.GetValues(row)
            Rows.Add(row)
        End While
        reader.Close()
    End Sub

    Public Function Read() As Boolean
        current += 1
        Return current < Rows.Count
    End Function

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return Rows(current)(Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
        End Get
    End Property

    Public Sub Close()
    End Sub
End Class

' With a connection string the adapter opens its own connection, as OleDb's does.
Public Class OleDbDataAdapter
    Public ReadOnly Property SelectCommand As OleDbCommand
    Private ReadOnly adapter As New SqliteDataAdapter

    Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
        Me.New(New OleDbCommand(selectCommandText, New OleDbConnection With {.ConnectionString = selectConnectionString}))
    End Sub

    Public Sub New(ByVal selectCommand As OleDbCommand)
        Me.SelectCommand = selectCommand
    End Sub

    Public ReadOnly Property TableMappings As Common.DataTableMappingCollection
        Get
            Return adapter.TableMappings
        End Get
    End Property

    Public Function Fill(ByVal dataSet As DataSet) As Integer
        If SelectCommand.Connection.Sqlite Is Nothing Then SelectCommand.Connection.Open()
        adapter.SelectCommand = Jet.Prepare(SelectCommand.Connection, SelectCommand.CommandText, SelectCommand.Parameters.Values)
        Return adapter.Fill(dataSet)
    End Function

    ' Writes the rows added, changed and deleted in the filled table back to its database table.
    Public Function Update(ByVal dataSet As DataSet) As Integer
        Dim builder As New SqliteCommandBuilder(adapter)
        Return adapter.Update(dataSet)
    End Function
End Class

Friend Module Jet
    Private ReadOnly quoted As New Regex("('(?:[^']|'')*')")

    Function Prepare(ByVal connection As OleDbConnection, ByVal sql As String, ByVal values As IEnumerable(Of Object)) As SqliteCommand
        Dim command As New SqliteCommand(Translate(sql), connection.Sqlite)
        For Each value As Object In values
            command.Parameters.Add(New SqliteParameter With {.Value = Stored(value)})
        Next
        Return command
    End Function

    ' Jet's dialect outside quoted text: DELETE * FROM, = ANY (SELECT ...), true and false.
    Function Translate(ByVal sql As String) As String
        Dim parts As String() = quoted.Split(sql)
        For i As Integer = 0 To parts.Length - 1 Step 2
            parts(i) = Regex.Replace(parts(i), "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
            parts(i) = Regex.Replace(parts(i), "=\s*ANY\s*\(", "IN (", RegexOptions.IgnoreCase)
            parts(i) = Regex.Replace(parts(i), "\b(true|false)\b", Function(m) If(m.Value.ToLower() = "true", "'True'", "'False'"), RegexOptions.IgnoreCase)
        Next
        Return String.Concat(parts)
    End Function

    ' Dates are kept as sortable text, the form that Date/Time columns read back as Date.
    Function Stored(ByVal value As Object) As Object
        If TypeOf value Is Date Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        Return value
    End Function
End Module
End Namespace
