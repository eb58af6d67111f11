Imports System.Data.OleDb
Namespace PRIBEVIO
Public Class generic
    Public myCaller As Form1
    Public m_DataAdapter As OleDbDataAdapter
    Public m_DataSet As New DataSet
    Public connection_string As String

    ''' <summary>
    ''' The caller sets m_DataAdapter, with its table mapping, before Show; the grid shows that
    ''' table.
    ''' </summary>
    Private Sub generic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            m_DataAdapter.Fill(m_DataSet)
            table_grid.DataSource = m_DataSet.Tables(0)
        Catch ex As Exception
            MsgBox("failed to load the table " & ex.ToString)
        End Try
    End Sub

    ' Rows added, changed and deleted in the grid are written back to the table.
    Private Sub save_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_btn.Click
        Try
            table_grid.EndEdit()
            BindingContext(m_DataSet.Tables(0)).EndCurrentEdit()
            m_DataAdapter.Update(m_DataSet)
            Me.Close()
        Catch ex As Exception
            MsgBox("failed to save the table " & ex.ToString)
        End Try
    End Sub

    Private Sub close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_btn.Click
        Me.Close()
    End Sub
End Class
End Namespace
