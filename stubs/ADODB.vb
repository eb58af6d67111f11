' Stand-in for the ADODB (ActiveX Data Objects) COM library, which does not exist off Windows:
' the members and enums this program calls, over the Jet stand-in in OleDb.vb.
Imports System.Collections.Generic
Imports System.Data.OleDb

Namespace ADODB

Public Enum CursorTypeEnum
    adOpenDynamic = 2
End Enum

Public Enum LockTypeEnum
    adLockOptimistic = 3
End Enum

Public Enum CommandTypeEnum
    adCmdText = 1
End Enum

Public Enum DataTypeEnum
    adVarWChar = 202
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Class Connection
    Inherits OleDbConnection

    ''' <summary>
    ''' Runs with no parameters and returns nothing, where ADO's Execute returns a Recordset.
    ''' </summary>
    Public Sub Execute(ByVal commandText As String)
        Jet.Prepare(Me, commandText, New List(Of Object)).ExecuteNonQuery()
    End Sub
End Class

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandType As CommandTypeEnum
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    ''' <summary>
    ''' Only the value is kept: name, type, direction and size are ignored, where ADO's parameter
    ''' carries them to the provider.
    ''' </summary>
    Public Function CreateParameter(ByVal name As String, ByVal type As DataTypeEnum, ByVal direction As ParameterDirectionEnum, ByVal size As Integer, ByVal value As Object) As Parameter
        Return New Parameter With {.Value = value}
    End Function

    ' ? marks are filled in the order the parameters were appended.
    Public Sub Execute()
        Jet.Prepare(ActiveConnection, CommandText, Parameters.ConvertAll(Function(p) p.Value)).ExecuteNonQuery()
    End Sub
End Class

Public Class Parameter
    Public Property Value As Object
End Class

Public Class Parameters
    Inherits List(Of Parameter)

    Public Sub Append(ByVal parameter As Parameter)
        Add(parameter)
    End Sub
End Class

' A table opened whole: AddNew or Find picks the row that Fields writes, Update stores it.
Public Class Recordset
    Private connection As Connection
    Private table As String
    Private columns As OleDbDataReader
    Private rows As List(Of Object())
    Private key As String
    Private position As Integer
    Private adding As Boolean
    Private ReadOnly changed As New List(Of String)

    ''' <summary>
    ''' cursorType and lockType are ignored here, where ADO opens the cursor and locks they name.
    ''' </summary>
    Public Sub Open(ByVal source As String, ByVal activeConnection As Connection, ByVal cursorType As CursorTypeEnum, ByVal lockType As LockTypeEnum)
        connection = activeConnection
        table = source
        columns = New OleDbCommand("PRAGMA table_info([" & table & "])", connection).ExecuteReader()
        Requery()
    End Sub

    Public Sub Requery()
        rows = New OleDbCommand("SELECT * FROM [" & table & "]", connection).ExecuteReader().Rows
        position = 0
    End Sub

    Public ReadOnly Property Fields(ByVal name As String) As Field
        Get
            Return New Field(Me, name)
        End Get
    End Property

    Public Sub AddNew()
        rows.Add(New Object(columns.Rows.Count - 1) {})
        position = rows.Count - 1
        adding = True
    End Sub

    ' Find("column=value") searches from the first row and stops at the end when nothing matches.
    Public Sub Find(ByVal criteria As String)
        Dim parts As String() = criteria.Split("="c)
        position = 0
        While position < rows.Count AndAlso CStr(rows(position)(Column(parts(0)))) <> parts(1).Trim()
            position += 1
        End While
    End Sub

    Public Sub Update()
        Dim row As Object() = rows(position)
        Dim values As List(Of Object) = changed.ConvertAll(Function(c) row(Column(c)))
        Dim sql As String
        If adding Then
            sql = "INSERT INTO [" & table & "] ([" & String.Join("], [", changed) & "]) VALUES (" & String.Join(", ", changed.ConvertAll(Function(c) "?")) & ")"
        Else
            sql = "UPDATE [" & table & "] SET " & String.Join(", ", changed.ConvertAll(Function(c) "[" & c & "] = ?")) & " WHERE [" & KeyName() & "] = ?"
            values.Add(row(Column(KeyName())))
        End If
        Jet.Prepare(connection, sql, values).ExecuteNonQuery()
        If adding Then row(Column(KeyName())) = New OleDbCommand("SELECT last_insert_rowid()", connection).ExecuteReader().Rows(0)(0)
        adding = False
        changed.Clear()
    End Sub

    Public Sub Close()
        rows = Nothing
    End Sub

    Private Function Column(ByVal name As String) As Integer
        Dim index As Integer = columns.Rows.FindIndex(Function(c) String.Equals(CStr(c(1)), name.Trim(), StringComparison.OrdinalIgnoreCase))
        If index < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & name)
        Return index
    End Function

    Private Function KeyName() As String
        Return CStr(columns.Rows.Find(Function(c) CLng(c(5)) = 1)(1))
    End Function

    Public Class Field
        Private ReadOnly owner As Recordset
        Private ReadOnly name As String

        Friend Sub New(ByVal owner As Recordset, ByVal name As String)
            Me.owner = owner
            Me.name = name
        End Sub

        ' Text written to a Date/Time column becomes a date, as Jet converts it.
        Public Property Value As Object
            Get
                ' At end of file this fails with the list's index error, where ADO raises its BOF
                ' or EOF error as the setter below does.
                Return owner.rows(owner.position)(owner.Column(name))
            End Get
            Set(ByVal value As Object)
                If owner.position >= owner.rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
                If CStr(owner.columns.Rows(owner.Column(name))(2)).ToUpper() = "DATETIME" Then value = CDate(value)
                owner.rows(owner.position)(owner.Column(name)) = value
                If Not owner.changed.Contains(name) Then owner.changed.Add(name)
            End Set
        End Property
    End Class
End Class
End Namespace
