' Lets a user pick a date range and payment states, lists the customers with matching orders, and
' shows the selected customer's orders with totals. It also builds an HTML invoice by replacing
' comment markers in a template file, then saves it and either previews or prints it. Each printed
' order has the invoice number written onto it, and the number is then advanced. orders_command
' supplies the shared date and state filter to the period total, the customer's order list and the
' customer query's logic. During printing the markup lives in sourcecode, which passes through
' open_file, translate, fill_with_data and property_fill before save_it writes it to temp_file for
' open_explorer. Other buttons mark orders as paid or bad through parameterised ADODB commands.
Namespace PRIBEVIO
Public Class billing
    ''' <summary>
    ''' Must be assigned before any query or print runs, because every connection, property,
    ''' language entry and helper call goes through it.
    ''' </summary>
    Public myCaller As Form1
    ''' <summary>
    ''' The m_ pair feeds info_grid with customers, the o_ pair feeds orders_grid with one
    ''' customer's orders, and the total_ pair holds order totals for the whole period.
    ''' </summary>
    Public m_DataAdapter As OleDb.OleDbDataAdapter
    Public o_DataAdapter As OleDb.OleDbDataAdapter
    Public total_dataAdapter As OleDb.OleDbDataAdapter
    Public total_dataset As New System.Data.DataSet
    Public m_DataSet As New System.Data.DataSet
    Public o_DataSet As New System.Data.DataSet
    Public connection_string As String

    ''' <summary>
    ''' First holds the template file name from the properties, then the full path under the startup
    ''' folder.
    ''' </summary>
    Dim invoice_print_template As String
    ''' <summary>
    ''' The invoice markup being built, shared by each printing step and rewritten in place by each
    ''' one.
    ''' </summary>
    Public sourcecode As String
    ''' <summary>
    ''' Replaced with a per-invoice name in invoice_print_sequence; save_it writes to it and
    ''' open_explorer opens it.
    ''' </summary>
    Public temp_file As String = Application.StartupPath & "\temp_invoice_print_out.html"

    Private Sub billing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The dates are stored as text in the current culture's format and read back later
            ' with CDate, so typed values must parse the same way. date_to is not set here.
            date_from.Text = Today.AddDays(-31)
            pay_by.Text = Today.AddDays(31)
        Catch ex As Exception
            MsgBox("date setting failure")
        End Try
    End Sub

    Private Sub find_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles find_btn.Click
        Try
            ' Clearing both sets and the order total keeps an earlier customer's orders from
            ' showing against the new search.
            m_DataSet.Clear()
            o_DataSet.Clear()
            total_orders.Text = " "
            period_total()
            loadcustomers()
        Catch ex As Exception
            MsgBox("error in loading invoices")
        End Try
    End Sub
    Function loadcustomers()
        Dim sql As String
        Try
            ' Mono's grid does not follow rows refilled into the table that it shows, so the
            ' table is refilled unbound.
            info_grid.DataSource = Nothing
            m_DataSet.Clear()
            sql = "select cus.* from cus where (cus.cid = ANY "
            ' The dates go in as parameters, whatever the machine's date format, and BETWEEN
            ' includes both end dates.
            sql = sql & "(SELECT orders.cid FROM orders where (orders.odate BETWEEN ? AND ? )"
            ' With paid and bad checked, this adds " AND ( (orders.opaid LIKE 'True')  OR
            ' (orders.opaid LIKE 'Bad')  )". With no box checked, the payment state is not
            ' filtered at all.
            If paidchk.Checked Or unpaidchk.Checked Or badchk.Checked Then sql = sql & " AND ("
            If paidchk.Checked Then sql = sql & " (orders.opaid LIKE 'True') "
            If unpaidchk.Checked Then
                If paidchk.Checked Then sql = sql & " OR "
                sql = sql & " (orders.opaid LIKE 'False') "
            End If
            If badchk.Checked Then
                If unpaidchk.Checked Or paidchk.Checked Then
                    sql = sql & " OR "
                End If
                sql = sql & " (orders.opaid LIKE 'Bad') "
            End If

            If paidchk.Checked Or unpaidchk.Checked Or badchk.Checked Then sql = sql & " )"
            ' Closes the subquery and the ANY group opened in the first two fragments.
            sql = sql & " ))"
            m_DataAdapter = New System.Data.OleDb.OleDbDataAdapter( _
                sql, myCaller.connection_string)
            ' OleDb binds ? markers by position, so the start date must be added before the end
            ' date.
            m_DataAdapter.SelectCommand.Parameters.AddWithValue("?", CDate(date_from.Text))
            m_DataAdapter.SelectCommand.Parameters.AddWithValue("?", CDate(date_to.Text))
            m_DataAdapter.TableMappings.Add("Table", "cus")
            m_DataAdapter.Fill(m_DataSet)
            ' The adapter fills a single table, so it is table 0.
            info_grid.DataSource = m_DataSet.Tables(0)
        Catch ex As Exception
            MsgBox("error in loading customers")
        End Try
    End Function

    ''' <summary>
    ''' The orders that loadcustomers selects: dated from date_from to date_to, in the payment states
    ''' whose boxes are checked (all of them when none is). The two dates are its first parameters.
    ''' </summary>
    Function orders_command(ByVal select_text As String) As OleDb.OleDbCommand
        ' Each checked box adds one condition, and the conditions are joined with OR. For example,
        ' paid and unpaid give "AND (opaid LIKE 'True' OR opaid LIKE 'False')", and no checked box
        ' adds nothing.
        Dim states As New List(Of String)
        If paidchk.Checked Then states.Add("opaid LIKE 'True'")
        If unpaidchk.Checked Then states.Add("opaid LIKE 'False'")
        If badchk.Checked Then states.Add("opaid LIKE 'Bad'")
        ' select_text must not contain a WHERE of its own. Callers may append further AND clauses
        ' and parameters after the two dates, as findcid does.
        select_text = select_text & " WHERE (odate BETWEEN ? AND ?)"
        If states.Count > 0 Then select_text = select_text & " AND (" & String.Join(" OR ", states) & ")"
        Dim command As New OleDb.OleDbCommand(select_text, myCaller.db_connection)
        command.Parameters.AddWithValue("?", CDate(date_from.Text))
        command.Parameters.AddWithValue("?", CDate(date_to.Text))
        Return command
    End Function

    ''' <summary>
    ''' Adds up ototal through Val, which yields 0 for text that does not start with a number. Rows
    ''' of "12.5" and "7" give 19.5. An empty table gives 0. The currency_format property needs a
    ''' {0} placeholder for the total to appear.
    ''' </summary>
    Function orders_sum(ByVal orders As System.Data.DataSet) As String
        Dim total As Double = 0
        For Each order As System.Data.DataRow In orders.Tables(0).Rows
            total += Val(myCaller.null_killer(order("ototal")))
        Next
        Return String.Format(myCaller.property_get("currency_format", 1), total)
    End Function

    Function period_total()
        Try
            total_dataset.Clear()
            ' Uses the same filters as the customer list but without a customer condition, so the
            ' total covers every customer in the period.
            total_dataAdapter = New OleDb.OleDbDataAdapter(orders_command("SELECT ototal FROM orders"))
            total_dataAdapter.Fill(total_dataset)
            total_all.Text = orders_sum(total_dataset)
        Catch ex As Exception
            MsgBox("error in period_total " & ex.Message)
        End Try
    End Function

    ' Loads the selected customer's orders under the same filters, and their total.
    Function findcid()
        ' The grid is unbound before the refill, as in loadcustomers.
        orders_grid.DataSource = Nothing
        o_DataSet.Clear()
        Dim command As OleDb.OleDbCommand = orders_command("SELECT * FROM orders")
        ' The cid condition follows the WHERE from orders_command, so its ? is the third marker
        ' and its parameter is added third. SelectedRows(0) throws when no row is selected.
        command.CommandText = command.CommandText & " AND cid = ? ORDER BY odate"
        command.Parameters.AddWithValue("?", info_grid.SelectedRows(0).Cells("cid").Value)
        o_DataAdapter = New OleDb.OleDbDataAdapter(command)
        o_DataAdapter.TableMappings.Add("Table", "orders")
        o_DataAdapter.Fill(o_DataSet)
        orders_grid.DataSource = o_DataSet.Tables(0)
        total_orders.Text = orders_sum(o_DataSet)
    End Function

    Private Sub info_grid_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles info_grid.SelectionChanged
        Try
            ' Errors are dropped here, including the one from findcid when the selection is empty
            ' during a reload.
            findcid()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        period_total()
    End Sub

    Private Sub print_one_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print_one.Click
        Try
            print_one_invoice()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub print_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            print_all_sequence()
        Catch ex As Exception
            MsgBox("print all failed" & ex.ToString)
        End Try
    End Sub

    Private Sub paid_all_customers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub paid_one_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Function print_one_invoice()
        Try
            invoice_print_sequence()
        Catch ex As Exception
            MsgBox("error in print_one" & ex.Message)
        End Try

    End Function
    Function invoice_print_sequence()
        Try
            ' The template name is a property and is resolved against the application's startup
            ' folder.
            invoice_print_template = myCaller.property_get("invoice_print_template", 1)
            invoice_print_template = Application.StartupPath & "\" & invoice_print_template
            'begin translation
            open_file()
            translate()
            fill_with_data()
            property_fill()
            ' The file is named with the current number before it is incremented, so the name
            ' matches the invoice number fill_with_data wrote onto the orders.
            temp_file = Application.StartupPath & "\invoice" & myCaller.property_get("current_invoice_number", 1) & ".html"
            save_it()
            open_explorer("invoice_print_template_preview")
            ' The increment comes last. open_file, fill_with_data and save_it pass their errors
            ' on, so a failed invoice uses up no number.
            increment_invoice_number()

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Function
    Function open_file()
        Try
            ' The whole template is read into sourcecode. Any failure is rethrown so the sequence
            ' stops before anything is saved or numbered.
            Dim objReader As New System.IO.StreamReader(invoice_print_template)
            sourcecode = objReader.ReadToEnd
            objReader.Close()
            objReader = Nothing
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            Throw
        End Try
    End Function
    Function translate()
        Try
            Dim i As Integer
            ' language is a two-column table. Text wrapped in ltstart/ltend markers that matches
            ' column 0 is swapped for column 1. UBound gives the last row index.
            For i = 0 To UBound(myCaller.language)
                sourcecode = sourcecode.Replace("<!--ltstart-->" & myCaller.language(i, 0) & "<!--ltend-->", myCaller.language(i, 1))

            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Function
    Function fill_with_data()
        Try
            Dim thisRow As System.Windows.Forms.DataGridViewRow
            Dim col_cnt As Integer
            col_cnt = 0
            ' Every column of the selected customer row fills the marker that carries its column
            ' name, so a column named X replaces <!--X-->.
            For Each thisRow In info_grid.SelectedRows
                For col_cnt = 0 To thisRow.Cells.Count - 1
                    sourcecode = sourcecode.Replace("<!--" & thisRow.Cells(col_cnt).OwningColumn.Name & "-->", myCaller.null_killer(thisRow.Cells(col_cnt).Value))
                Next
            Next
            'select invoice info

            Dim row_template As String
            ' Takes the text between the list markers; 17 is the length of "<!--list_start-->". If
            ' either marker is missing, IndexOf returns -1 and Substring throws, which is rethrown
            ' below.
            row_template = sourcecode.Substring(sourcecode.IndexOf("<!--list_start-->") + 17, sourcecode.IndexOf("<!--list_end-->") - sourcecode.IndexOf("<!--list_start-->") - 17)
            Dim order_rows As String
            order_rows = " "
            Dim odate As DateTime
            col_cnt = 0
            Dim thisorderrow As DataGridViewRow
            For Each thisorderrow In orders_grid.Rows
                ' Only rows whose first cell holds a positive value are printed, which skips blank
                ' rows in the grid.
                If thisorderrow.Cells(0).Value > 0 Then
                    ' A fresh copy of the row template is appended and the replacements then run
                    ' over all of order_rows. Earlier copies have already had their markers
                    ' replaced, so only the new copy is filled.
                    order_rows = order_rows & " " & row_template
                    For col_cnt = 0 To thisorderrow.Cells.Count - 1
                        ' Both date columns are printed in short date format; an empty one prints empty.
                        If (thisorderrow.Cells(col_cnt).OwningColumn.Name = "odate" Or thisorderrow.Cells(col_cnt).OwningColumn.Name = "oddate") And Not IsDBNull(thisorderrow.Cells(col_cnt).Value) Then
                            odate = myCaller.null_killer(thisorderrow.Cells(col_cnt).Value)
                            order_rows = order_rows.Replace("<!--" & thisorderrow.Cells(col_cnt).OwningColumn.Name & "-->", String.Format("{0:d}", odate))
                        ElseIf thisorderrow.Cells(col_cnt).OwningColumn.Name = "oid" Then
                            order_rows = order_rows.Replace("<!--" & thisorderrow.Cells(col_cnt).OwningColumn.Name & "-->", myCaller.null_killer(thisorderrow.Cells(col_cnt).Value))
                            ' Each printed order is stamped with the current invoice number, so
                            ' all rows of one invoice share it.
                            record_invoice_number(myCaller.null_killer(thisorderrow.Cells(col_cnt).Value))
                        Else
                            order_rows = order_rows.Replace("<!--" & thisorderrow.Cells(col_cnt).OwningColumn.Name & "-->", myCaller.null_killer(thisorderrow.Cells(col_cnt).Value))
                        End If
                    Next
                End If

            Next
            sourcecode = sourcecode.Replace("<!--order_total-->", total_orders.Text)
            ' The filled rows go where the list_end marker stood.
            sourcecode = sourcecode.Replace("<!--list_end-->", order_rows)
            sourcecode = sourcecode.Replace("<!--pay_by_date-->", pay_by.Text)
            ' The current time is turned into text using the machine's culture.
            sourcecode = sourcecode.Replace("<!--system_date-->", Date.Now)
        Catch ex As Exception
            MsgBox("fill with data crashed" & ex.ToString)
            Throw
        End Try
    End Function
    Function property_fill()
        Try
            Dim i As Integer
            ' properties uses the same two-column layout as language. This step runs after
            ' fill_with_data, so a data marker with the same name as a property is already gone by
            ' now.
            For i = 0 To UBound(myCaller.properties)
                sourcecode = sourcecode.Replace("<!--" & myCaller.properties(i, 0) & "-->", myCaller.properties(i, 1))
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Function
    Function open_explorer(ByVal template As String)
        Try
            Dim fm As New explorer_form
            fm.callme(temp_file)
            ' A property value of 1 opens the preview window; any other value prints straight
            ' away.
            If myCaller.property_get(template, 1) = 1 Then
                fm.Show()

            Else
                fm.print_it()

            End If


        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Function
    Function save_it()
        Try
            ' False overwrites any earlier file with the same name. Failures are rethrown so no
            ' invoice number is used up.
            Dim objWriter As New System.IO.StreamWriter(temp_file, False)
            objWriter.Write(sourcecode)
            objWriter.Close()
            objWriter = Nothing
        Catch
            MsgBox("problem in saving")
            Throw
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Reads the number that invoice_print_sequence has not yet incremented and writes it onto the
    ''' order with the given oid. Failures are only reported, so printing carries on.
    ''' </summary>
    Function record_invoice_number(ByVal oid As String)
        Dim invoice_number As String
        Dim myUpdate As String
        Try
            invoice_number = myCaller.property_get("current_invoice_number", 1)
            myUpdate = "Update orders SET invoice = ? WHERE oid = ?"
            execute_with_values(myUpdate, invoice_number, oid)
        Catch ex As Exception
            MsgBox("record_invoice_number failed" & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Each value is appended as a text input parameter in argument order, matching the ? markers
    ''' left to right. For example, ("17", "42") fills "invoice = ?" with 17 and "oid = ?" with 42.
    ''' The size is at least 1, so an empty string still gets a valid length.
    ''' </summary>
    Private Sub execute_with_values(ByVal commandText As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = myCaller.ado_connection
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = commandText
        Dim value As String
        For Each value In values
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(value)), value))
        Next
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Reads the current number, adds one and stores it in the property table. The in-memory copy
    ''' in myCaller.properties is updated too, matched without regard to case. If CInt fails on
    ''' non-numeric text, nothing is written.
    ''' </summary>
    Function increment_invoice_number()
        Dim str As String
        Dim int As Integer
        Dim i As Integer
        Dim myUpdate As String
        Try
            str = myCaller.property_get("current_invoice_number", 1)
            int = CInt(str)

            int = int + 1
            str = CStr(int)


            myUpdate = "Update property SET property_value = '" & int & "' WHERE property_name = 'current_invoice_number'"
            myCaller.ado_connection.Execute(myUpdate)
            For i = 0 To UBound(myCaller.properties)
                If UCase(myCaller.properties(i, 0)) = UCase("current_invoice_number") Then
                    myCaller.properties(i, 1) = str
                End If
            Next
        Catch ex As Exception
            MsgBox("increment invoice number failed" & ex.ToString)
        End Try

    End Function
    Function print_all_sequence()
        Try

        Catch ex As Exception
            MsgBox("print_all_sequence failed" & ex.ToString)
        End Try
    End Function



    Private Sub paid_one_order_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paid_one_order_btn.Click
        Try
            paid_one_order()
        Catch ex As Exception

        End Try
    End Sub
    Function paid_one_order()
        Try

            Dim thisRowcol As System.Windows.Forms.DataGridViewRow
            Dim oid As String
            Dim myUpdate As String
            ' Every selected order row is marked paid by its oid, one command per row.
            For Each thisRowcol In orders_grid.SelectedRows

                oid = thisRowcol.Cells("oid").Value
                myUpdate = "Update orders SET opaid = true WHERE oid = ?"
                execute_with_values(myUpdate, oid)
            Next
        Catch ex As Exception

            MsgBox("paid one order failed" & ex.ToString)
        End Try
    End Function

    Function paid_all_orders()
        Try
            Dim thisRowcol As System.Windows.Forms.DataGridViewRow
            Dim oid As String
            Dim myUpdate As String

            For Each thisRowcol In orders_grid.Rows
                ' Uses the same first-cell test as fill_with_data, so exactly the orders that
                ' would be printed are marked paid.
                If thisRowcol.Cells(0).Value > 0 Then
                    oid = thisRowcol.Cells("oid").Value
                    myUpdate = "Update orders SET opaid = true WHERE oid = ?"
                    execute_with_values(myUpdate, oid)
                End If

            Next
        Catch ex As Exception
            MsgBox("paid one order failed" & ex.ToString)
        End Try
    End Function

    Private Sub paid_all_orders_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paid_all_orders_btn.Click
        Try
            paid_all_orders()
        Catch ex As Exception

        End Try
    End Sub
    Function bad_selected_orders()
        Try
            Dim thisRowcol As System.Windows.Forms.DataGridViewRow
            Dim oid As String
            Dim myUpdate As String
            For Each thisRowcol In orders_grid.SelectedRows

                oid = thisRowcol.Cells("oid").Value
                ' Selected orders get the text bad as their payment state, one command per row.
                myUpdate = "Update orders SET opaid = 'bad' WHERE oid = ?"
                execute_with_values(myUpdate, oid)
            Next

        Catch ex As Exception
            MsgBox("error in bad selected orders " & ex.ToString)

        End Try


    End Function

    Private Sub bad_selected_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bad_selected_button.Click
        Try
            bad_selected_orders()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub paid_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paid_btn.Click
        Try
            paid_selected_invoice()
        Catch ex As Exception
            MsgBox("error btn click" & ex.ToString)
        End Try
    End Sub
    Function paid_selected_invoice()
        Try
            ' Every order stamped with the invoice number typed in the box is marked paid at once.
            Dim invoice As String = invoice_number.Text
            Dim myUpdate As String
            myUpdate = "Update orders SET opaid = true WHERE invoice = ?"
            execute_with_values(myUpdate, invoice)
        Catch ex As Exception
            MsgBox("Paid Selected Invoice failed" & ex.ToString)
        End Try
    End Function
End Class
End Namespace
