' Shows every row of the message table in a grid and writes the chosen message bodies back into
' the calling order form. Load fills m_DataSet through an adapter built on myCaller's connection
' string, so myCaller must be set before the form is shown. The select button joins the selected
' rows and then closes the form.
Imports System.Data.OleDb
Namespace PRIBEVIO
Public Class message_lookup
    Public myCaller As Form1
    Public m_DataAdapter As OleDb.OleDbDataAdapter
    Public m_DataSet As New DataSet
    Public connection_string As String
    Private invoice_print_template As String
    Public sourcecode As String

    Private Sub message_lookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim message_table As String
        Try
            m_DataSet.Clear()
            message_table = "select * from message"
            m_DataAdapter = New OleDb.OleDbDataAdapter(message_table, myCaller.connection_string)
            m_DataAdapter.TableMappings.Add("Table", "message")
            m_DataAdapter.Fill(m_DataSet)
            message_grid.DataSource = (m_DataSet.Tables(0))
        Catch ex As Exception
            MsgBox("failed to load message_lookup_load" & ex.ToString)
        End Try
    End Sub
    Private Sub select_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles select_button.Click
        Try
            ' Starts from a single space and appends each selected body followed by a space, so
            ' rows "Happy" and "Birthday" give " Happy Birthday ". With nothing selected,
            ' order_message is overwritten with just " ".
            Dim message As String = " "
            For Each row As DataGridViewRow In message_grid.SelectedRows
                message = message & row.Cells("messagebody").Value & " "
            Next

            myCaller.order_message.Text = message

            Me.Close()
        Catch ex As Exception
            MsgBox("error in select_products_click" & ex.ToString)
        End Try
    End Sub

    Private Sub close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_btn.Click
        Me.Close()
    End Sub


End Class
End Namespace
