Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as Sub Main does, over a fresh copy of the database, and answers the
''' message boxes and dialogs it opens. Each test class inherits it, so each test closes what it
''' opened.
''' </summary>
Public MustInherit Class Shop
    Implements IDisposable

    Public Shared ReadOnly Folder As String = Application.StartupPath
    Public ReadOnly Messages As New List(Of String)

    ' A fresh database1.mdb from the build's copy, then the changes a test makes to it.
    Public Sub New()
        File.Copy(Path.Combine(Folder, "pristine.mdb"), Path.Combine(Folder, "database1.mdb"), True)
    End Sub

    Public Shared Function Sql(ByVal query As String, Optional ByVal file As String = "database1.mdb") As Object
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, file))
            connection.Open()
            Return New SqliteCommand(query, connection).ExecuteScalar()
        End Using
    End Function

    Public Function Start() As Form1
        Dim form As Form1 = My.Forms.Form1
        Answering(AddressOf form.Show)
        Return form
    End Function

    ' Runs the action; each modal window that it opens is noted by its text, handed to answer,
    ' then closed.
    Public Sub Answering(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal Then
                                           Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                           If answer IsNot Nothing Then answer(f)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Dispose()
        End Try
    End Sub

    Public Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub
End Class
