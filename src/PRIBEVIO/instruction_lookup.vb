Namespace PRIBEVIO
Public Class instruction_lookup
    Public myCaller As Form1
    Public connection_string As String

    Private Sub instruction_lookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim m_DataSet As New DataSet
            ' The query uses the caller's connection string, not this form's own field, so
            ' myCaller must be set before Show; without it the NullReferenceException is caught
            ' below and only a message box appears.
            Dim m_DataAdapter As New OleDb.OleDbDataAdapter("select * from instructions", myCaller.connection_string)
            m_DataAdapter.TableMappings.Add("Table", "instructions")
            m_DataAdapter.Fill(m_DataSet)
            instruction_grid.DataSource = m_DataSet.Tables(0)
        Catch ex As Exception
            MsgBox("failed to load instruction_lookup_load" & ex.ToString)
        End Try
    End Sub

    ' The selected rows' instructions replace the order's instructions, as message_lookup does.
    Private Sub select_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles select_button.Click
        Try
            ' The text starts with one space and each selected row adds its instruction and a
            ' space, so rows "fragile" and "cool" give " fragile cool ", and no selection gives a
            ' single space.
            Dim instruction As String = " "
            For Each row As DataGridViewRow In instruction_grid.SelectedRows
                instruction = instruction & row.Cells("instruction").Value & " "
            Next
            ' The order's instructions are overwritten, not appended to.
            myCaller.order_instructions.Text = instruction
            Me.Close()
        Catch ex As Exception
            MsgBox("error in select_instructions_click" & ex.ToString)
        End Try
    End Sub

    Private Sub close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_btn.Click
        Me.Close()
    End Sub
End Class
End Namespace
