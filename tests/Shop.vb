Imports System.IO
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

    ' Each modal window (a message box or a dialog) that opens is noted by its text, handed to
    ' Answer, then closed.
    Public Answer As Action(Of Form)
    Private ReadOnly timer As New Timer With {.Interval = 50}

    ' A fresh database1.mdb, copied from one made from database1.sql; the test makes its changes
    ' to it.
    Public Sub New()
        File.Copy(Path.Combine(Folder, "pristine.mdb"), Path.Combine(Folder, "database1.mdb"), True)
        AddHandler timer.Tick, AddressOf CloseModal
        timer.Start()
    End Sub

    Private Sub CloseModal(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                If Answer IsNot Nothing Then Answer(f)
                f.Close()
            End If
        Next
    End Sub

    Public Shared Function Sql(ByVal query As String, Optional ByVal file As String = "database1.mdb") As Object
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, file))
            connection.Open()
            Return New SqliteCommand(query, connection).ExecuteScalar()
        End Using
    End Function

    ' Opens the main window through its default instance, as Sub Main does.
    Public Shared Function Start() As Form1
        Dim form As Form1 = My.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' A key pressed in a control, as its KeyDown handlers see it (there is no window manager to
    ' route a real key press).
    Public Shared Sub Press(ByVal control As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
    End Sub

    Public Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub
End Class
