Namespace PRIBEVIO
Public Class network_open

    Private Sub save_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_btn.Click
        '' save database path in the properties table
        Dim path As String
        Try
            Dim cn As New ADODB.Connection()
            Dim connection_string As String
            ' The path is always stored in the local database1.mdb in the startup folder, whatever
            ' path is typed.
            connection_string &= "provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath() + "\database1.mdb;"
            connection_string &= "User ID=Admin;Password=;Mode=ReadWrite;"
            cn.ConnectionString = connection_string
            '' Open the connection to the data source
            cn.Open()
            '' make the update statement
            path = path_box.Text

            Dim updatestatement As String
            If path_box.Text = "" Then
                '' if the field is blank then we set the path back to nothing
                updatestatement = "Update property SET property_value = null WHERE property_name= 'db_location'"
            Else
                ' Doubling single quotes keeps a path containing an apostrophe inside the SQL
                ' literal.
                updatestatement = "Update property SET property_value = '" + path.Replace("'", "''") + "' WHERE property_name= 'db_location'"
            End If
            ' The update only changes an existing db_location row. If there is none, nothing is
            ' saved and no error is raised.
            cn.Execute(updatestatement)
            cn.Close()
        Catch ex As Exception
            MsgBox("An error occured in Net db set, db connection " + ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_btn.Click
        Me.Close()
    End Sub
End Class
End Namespace
