Namespace PRIBEVIO
Public Class unlock_code
    ' The typed code becomes the unlock_code property's value; its extra stays as it is, and the
    ' check at the next start decides.
    Private Sub save_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_btn.Click
        Try
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = My.Forms.Form1.ado_connection
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.CommandText = "Update property SET property_value = ? WHERE property_name = 'unlock_code'"
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(code_box.Text)), code_box.Text))
            cmd.Execute()
            Me.Close()
        Catch ex As Exception
            MsgBox("The code was not saved " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
