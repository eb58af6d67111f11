' Moves customer and order records between the form's controls and the database over two
' connections. The OleDb connection db_connection runs the parameterized read of one order. The
' ADODB connection ado_connection handles recordset inserts and edits and the SQL deletes.
' Customers and orders are linked by cid: saver calls save_customer first and passes its cid to
' save_order, which inserts nothing when that cid is zero or less. Existing rows are located
' through the selected item in customers_list or orders_list, whose third column (SubItems(2))
' holds the id. After a save or delete, both connections are closed and reopened before the lists
' are reloaded or cleared.
Imports ADODB
Imports System.Data.OleDb

Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the order controls from the orders row whose oid matches order_id. The id string goes
    ''' through CInt, so a non-numeric id throws and is reported by the Catch below. When no row
    ''' matches, the controls keep their previous values; when several match, the last row read
    ''' stays on screen.
    ''' </summary>
    Public Function load_order(ByVal order_id As String) As String
        Try
            Dim sql As String = "SELECT * FROM orders WHERE oid = ?"
            Dim command As New OleDb.OleDbCommand(sql, db_connection)
            ' OleDb parameters are matched by position, not by name, so only the order in which
            ' they are added matters; this query has a single placeholder.
            command.Parameters.AddWithValue("?", CInt(order_id))
            Dim read As OleDb.OleDbDataReader = command.ExecuteReader()

            While read.Read
                ' The text columns pass through null_killer before reaching a Text property. The
                ' two date columns below are tested with IsDBNull directly instead, so Value
                ' receives either the stored date or Now.
                order_name.Text = null_killer(read.Item("oname"))
                order_company.Text = null_killer(read.Item("ocompany"))
                ' An order without a date shows the current date, as an empty picker does.
                order_delivery_date.Value = If(IsDBNull(read.Item("oddate")), Now, read.Item("oddate"))
                order_order_date.Value = If(IsDBNull(read.Item("odate")), Now, read.Item("odate"))
                order_address.Text = null_killer(read.Item("oaddress"))
                order_city.Text = null_killer(read.Item("ocity"))
                order_state.Text = null_killer(read.Item("ostate"))
                order_zip.Text = null_killer(read.Item("ozip"))
                order_phone_1.Text = null_killer(read.Item("ophone"))
                order_phone_2.Text = null_killer(read.Item("ophone2"))
                order_phone_3.Text = null_killer(read.Item("ophone3"))
                order_product.Text = null_killer(read.Item("oproduct"))
                order_price.Text = null_killer(read.Item("oprice"))
                order_delivery_amount.Text = null_killer(read.Item("odelivery"))
                order_tax.Text = null_killer(read.Item("otax"))
                order_total.Text = null_killer(read.Item("ototal"))
                order_message.Text = null_killer(read.Item("omessage"))
                order_instructions.Text = null_killer(read.Item("oinstructions"))
                ' This inner Try keeps a flag value that CBool cannot convert from aborting the
                ' whole load. If opickup fails, opaid is skipped as well, and both checkboxes keep
                ' their earlier state.
                Try
                    order_pickup.Checked = CBool(null_killer(read.Item("opickup")))
                    order_paid.Checked = CBool(null_killer(read.Item("opaid")))
                Catch
                End Try

            End While
            read.Close()

        Catch ex As Exception
            ' Any failure, such as a bad id or a missing column, is shown in a message box
            ' prefixed with the method name.
            MsgBox("load_order " & ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Returns the cid that a new order should link to. If a customer is selected in
    ''' customers_list, its id is returned without writing anything. Otherwise a new "cus" row is
    ''' inserted from the form and its generated cid is returned. A blank first or last name yields
    ''' 0, which save_order treats as having no customer.
    ''' </summary>
    Public Function save_customer()
        'return cid for order link
        Try
            Dim customer_id As Integer
            Dim db_tmp As ADODB.Recordset
            ' A name counts as blank when Trim leaves nothing, so "  " is rejected the same as "".
            ' Or evaluates both sides, which is harmless here.
            If Trim(customer_last.Text) = "" Or Trim(customer_first.Text) = "" Then
                MsgBox("Customer is not saved because either the last name or first name are empty")
                Return 0
            End If
            Try
                ' The Return inside the loop uses the first selected item, e.g. a third column of
                ' " 42 " gives 42 after Trim and CInt. Non-numeric text throws, and the empty
                ' Catch then lets the code fall through to inserting a new customer.
                If customers_list.Items.Count > 0 Then
                    Dim nowItem As System.Windows.Forms.ListViewItem
                    For Each nowItem In customers_list.SelectedItems
                        'update
                        Return CInt(Trim(nowItem.SubItems(2).Text))
                    Next nowItem
                End If
            Catch
            End Try

            'init
            db_tmp = New ADODB.Recordset
            customer_id = 0
            ' Opening the whole table with a dynamic cursor and optimistic locking lets AddNew and
            ' Update write a row through the recordset.
            db_tmp.Open("cus", ado_connection, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            'add a new record
            db_tmp.AddNew()
            db_tmp.Fields("clast").Value = empty_filler(customer_last.Text)
            db_tmp.Fields("cfirst").Value = empty_filler(customer_first.Text)
            db_tmp.Fields("ccompany").Value = empty_filler(customer_company.Text)
            db_tmp.Fields("ctype").Value = empty_filler(customer_type.Text)
            db_tmp.Fields("caddress").Value = empty_filler(customer_address.Text)
            db_tmp.Fields("ccity").Value = empty_filler(customer_city.Text)
            db_tmp.Fields("cstate").Value = empty_filler(customer_state.Text)
            db_tmp.Fields("czip").Value = empty_filler(customer_zip.Text)

            ' Phone numbers are normalised by phone_number_format before empty_filler. The third
            ' phone box is stored in the cfax column.
            db_tmp.Fields("cphone").Value = empty_filler(phone_number_format(customer_phone_1.Text))
            db_tmp.Fields("cphone2").Value = empty_filler(phone_number_format(customer_phone_2.Text))
            db_tmp.Fields("cfax").Value = empty_filler(phone_number_format(customer_phone_3.Text))

            db_tmp.Fields("cinfo").Value = empty_filler(customer_info.Text)
            db_tmp.Fields("cemail").Value = empty_filler(customer_email.Text)
            db_tmp.Fields("cwww").Value = empty_filler(customer_www.Text)

            ' Two card slots, each with a type, number and expiry, map to cctype, ccnumber and
            ' ccexpdate and to their "2" counterparts.
            db_tmp.Fields("cctype").Value = empty_filler(customer_card_type_1.Text)
            db_tmp.Fields("ccnumber").Value = empty_filler(customer_card_number_1.Text)
            db_tmp.Fields("ccexpdate").Value = empty_filler(customer_card_expire_1.Text)
            db_tmp.Fields("cctype2").Value = empty_filler(customer_card_type_2.Text)
            db_tmp.Fields("ccnumber2").Value = empty_filler(customer_card_number_2.Text)
            db_tmp.Fields("ccexpdate2").Value = empty_filler(customer_card_expire_2.Text)

            db_tmp.Fields("cmemo").Value = empty_filler(customer_memo.Text)
            'end datebase work
            db_tmp.Update()
            ' After Update the new row is still the current one, so its cid is read from it, not
            ' from whatever row sorts last in "cus".
            'get cid
            customer_id = db_tmp.Fields("cid").Value
            'close
            db_tmp.Close()
            ' Status messages are prepended, so the newest one appears at the left of status_bar.
            status_bar.Text = "|Customer saved|" & status_bar.Text
            Return customer_id
        Catch ex As Exception
            MsgBox("save_customer " & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Inserts a new orders row linked to cid and returns the generated oid. It returns 0 when
    ''' order_name is blank or cid is not positive, reporting this only on the status bar, not in a
    ''' message box. Each call that passes the check inserts a row; unlike save_customer, it does
    ''' not look at the list selection.
    ''' </summary>
    Public Function save_order(ByVal cid As Integer)
        'return oid for link to detorders
        Try
            Dim order_id As Integer
            Dim db_tmp As ADODB.Recordset
            'test fields for empty values
            If Trim(order_name.Text) = "" Or cid <= 0 Then
                status_bar.Text = "|Order is empty Not saved|" & status_bar.Text
                Return 0
            End If
            'init
            db_tmp = New ADODB.Recordset
            db_tmp.Open("orders", ado_connection, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

            'add a new record
            db_tmp.AddNew()
            db_tmp.Fields("cid").Value = cid
            ' Dates are saved from the pickers' displayed Text rather than from their Value.
            db_tmp.Fields("odate").Value = empty_filler(order_order_date.Text)
            db_tmp.Fields("oddate").Value = empty_filler(order_delivery_date.Text)
            ' The checkbox Booleans pass through empty_filler like the text fields, and load_order
            ' reads them back with CBool.
            db_tmp.Fields("opickup").Value = empty_filler(order_pickup.Checked)
            db_tmp.Fields("opaid").Value = empty_filler(order_paid.Checked)
            db_tmp.Fields("oname").Value = empty_filler(order_name.Text)
            db_tmp.Fields("ocompany").Value = empty_filler(order_company.Text)
            db_tmp.Fields("oaddress").Value = empty_filler(order_address.Text)
            db_tmp.Fields("ocity").Value = empty_filler(order_city.Text)
            db_tmp.Fields("ostate").Value = empty_filler(order_state.Text)
            db_tmp.Fields("ozip").Value = empty_filler(order_zip.Text)
            db_tmp.Fields("ophone").Value = empty_filler(phone_number_format(order_phone_1.Text))
            db_tmp.Fields("ophone2").Value = empty_filler(phone_number_format(order_phone_2.Text))
            db_tmp.Fields("ophone3").Value = empty_filler(phone_number_format(order_phone_3.Text))
            db_tmp.Fields("oproduct").Value = empty_filler(order_product.Text)
            db_tmp.Fields("oprice").Value = empty_filler(order_price.Text)
            db_tmp.Fields("odelivery").Value = empty_filler(order_delivery_amount.Text)
            db_tmp.Fields("otax").Value = empty_filler(order_tax.Text)
            db_tmp.Fields("ototal").Value = empty_filler(order_total.Text)
            db_tmp.Fields("omessage").Value = empty_filler(order_message.Text)
            db_tmp.Fields("oinstructions").Value = empty_filler(order_instructions.Text)
            db_tmp.Update()
            ' As with customers, the new oid is taken from the new row itself after Update.
            order_id = db_tmp.Fields("oid").Value()
            'end datebase work
            'close
            db_tmp.Close()
            status_bar.Text = "|Order saved|" & status_bar.Text
            Return order_id
        Catch ex As Exception
            MsgBox("save_order " & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Runs the whole save. The customer goes first because save_order needs its cid; when
    ''' save_customer returns 0, save_order declines too. Both connections are then recycled and the
    ''' customer list is rebuilt.
    ''' </summary>
    Public Function saver()
        Try
            Dim cid As Integer = 0
            Dim oid As Integer = 0
            'save customer first for the order link
            cid = save_customer()
            oid = save_order(cid)
            ' Both connections are closed and reopened before the list is reloaded, the same
            ' sequence delete_customer uses after deleting.
            db_connection.Close()
            ado_connection.Close()
            db_connection.Open()
            ado_connection.Open()
            ' The search text is last name, a space, then first name, e.g. "Smith" and "Anna" give
            ' "Smith Anna".
            load_customers_maker(customer_last.Text & " " & customer_first.Text)
        Catch ex As Exception
            MsgBox("Saving failed inside of the saver " & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the "cus" row of the customer selected in customers_list with the form's values
    ''' and never inserts. Returns 1 on success. Returns 0 when a name is blank, when nothing usable
    ''' is selected, or after an error shown in a message box.
    ''' </summary>
    Public Function update_customer()
        Try
            Dim customer_id As Integer = 0
            Dim db_tmp As ADODB.Recordset
            If Trim(customer_last.Text) = "" Or Trim(customer_first.Text) = "" Then
                MsgBox("Customer is not saved because either the last name or first name are empty")
                Return 0
            End If
            'catching the list selection to get the customer id
            Try
                If customers_list.Items.Count > 0 Then
                    Dim nowItem As System.Windows.Forms.ListViewItem
                    For Each nowItem In customers_list.SelectedItems
                        ' The trimmed text is converted implicitly to Integer, and with several
                        ' items selected the last one wins. A conversion failure jumps to the
                        ' empty Catch, leaving customer_id at 0 unless an earlier item was already
                        ' converted.
                        customer_id = Trim(nowItem.SubItems(2).Text)
                    Next nowItem
                End If
            Catch
            End Try
            If customer_id = 0 Then
                Return 0
            End If

            'init
            db_tmp = New ADODB.Recordset
            db_tmp.Open("cus", ado_connection, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' Find moves the cursor to the first row matching "cid=42" for id 42, and every field
            ' below is written to that current row. With no match the cursor sits at EOF, the
            ' first field write raises an error, and the outer Catch reports it.
            db_tmp.Find("cid=" & customer_id)
            'there is already a recordset therefore edit is needed
            db_tmp.Fields("clast").Value = empty_filler(customer_last.Text)
            db_tmp.Fields("cfirst").Value = empty_filler(customer_first.Text)
            db_tmp.Fields("ccompany").Value = empty_filler(customer_company.Text)
            db_tmp.Fields("ctype").Value = empty_filler(customer_type.Text)
            db_tmp.Fields("caddress").Value = empty_filler(customer_address.Text)
            db_tmp.Fields("ccity").Value = empty_filler(customer_city.Text)
            db_tmp.Fields("cstate").Value = empty_filler(customer_state.Text)
            db_tmp.Fields("czip").Value = empty_filler(customer_zip.Text)

            db_tmp.Fields("cphone").Value = empty_filler(phone_number_format(customer_phone_1.Text))
            db_tmp.Fields("cphone2").Value = empty_filler(phone_number_format(customer_phone_2.Text))
            db_tmp.Fields("cfax").Value = empty_filler(phone_number_format(customer_phone_3.Text))

            db_tmp.Fields("cinfo").Value = empty_filler(customer_info.Text)
            db_tmp.Fields("cemail").Value = empty_filler(customer_email.Text)
            db_tmp.Fields("cwww").Value = empty_filler(customer_www.Text)

            db_tmp.Fields("cctype").Value = empty_filler(customer_card_type_1.Text)
            db_tmp.Fields("ccnumber").Value = empty_filler(customer_card_number_1.Text)
            db_tmp.Fields("ccexpdate").Value = empty_filler(customer_card_expire_1.Text)
            db_tmp.Fields("cctype2").Value = empty_filler(customer_card_type_2.Text)
            db_tmp.Fields("ccnumber2").Value = empty_filler(customer_card_number_2.Text)
            db_tmp.Fields("ccexpdate2").Value = empty_filler(customer_card_expire_2.Text)

            db_tmp.Fields("cmemo").Value = empty_filler(customer_memo.Text)
            'end datebase work
            db_tmp.Update()
            ' Requery re-runs the recordset's query after the edit is committed and before the
            ' recordset is closed.
            db_tmp.Requery()
            'close
            db_tmp.Close()
            status_bar.Text = "|Customer updated|" & status_bar.Text
            Return 1
        Catch ex As Exception
            MsgBox("update_customer " & ex.ToString)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Same pattern as update_customer for the orders table, keyed by the oid in the third column
    ''' of orders_list. The cid field is not written, so the order stays linked to its customer.
    ''' Errors go to the status bar rather than a message box, and the result is 1 or 0.
    ''' </summary>
    Public Function update_order()
        Try
            Dim order_id As Integer = 0
            Dim db_tmp As ADODB.Recordset
            'test fields for empty values
            If Trim(order_name.Text) = "" Then
                MsgBox("Order is not saved because either the last name or first name are empty")
                Return 0
            End If
            'catching the list selection to get the order id
            Try
                If orders_list.Items.Count > 0 Then
                    Dim nowItem As System.Windows.Forms.ListViewItem
                    For Each nowItem In orders_list.SelectedItems
                        ' As in update_customer, the last selected item's id wins, and a
                        ' conversion failure leaves order_id as it was, normally 0, which stops
                        ' the update.
                        order_id = Trim(nowItem.SubItems(2).Text)
                    Next nowItem
                End If
            Catch
            End Try
            If order_id = 0 Then
                Return 0
            End If

            'init
            db_tmp = New ADODB.Recordset
            db_tmp.Open("orders", ado_connection, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' An oid of 17 gives the criterion "oid=17"; an unmatched id leaves the cursor at EOF
            ' and the field writes below fail into the Catch.
            db_tmp.Find("oid=" & order_id)
            'there is already a recordset therefore edit is needed

            db_tmp.Fields("odate").Value = empty_filler(order_order_date.Text)
            db_tmp.Fields("oddate").Value = empty_filler(order_delivery_date.Text)
            db_tmp.Fields("opickup").Value = empty_filler(order_pickup.Checked)
            db_tmp.Fields("opaid").Value = empty_filler(order_paid.Checked)
            db_tmp.Fields("oname").Value = empty_filler(order_name.Text)
            db_tmp.Fields("ocompany").Value = empty_filler(order_company.Text)
            db_tmp.Fields("oaddress").Value = empty_filler(order_address.Text)
            db_tmp.Fields("ocity").Value = empty_filler(order_city.Text)
            db_tmp.Fields("ostate").Value = empty_filler(order_state.Text)
            db_tmp.Fields("ozip").Value = empty_filler(order_zip.Text)
            db_tmp.Fields("ophone").Value = empty_filler(phone_number_format(order_phone_1.Text))
            db_tmp.Fields("ophone2").Value = empty_filler(phone_number_format(order_phone_2.Text))
            db_tmp.Fields("ophone3").Value = empty_filler(phone_number_format(order_phone_3.Text))
            db_tmp.Fields("oproduct").Value = empty_filler(order_product.Text)
            db_tmp.Fields("oprice").Value = empty_filler(order_price.Text)
            db_tmp.Fields("odelivery").Value = empty_filler(order_delivery_amount.Text)
            db_tmp.Fields("otax").Value = empty_filler(order_tax.Text)
            db_tmp.Fields("ototal").Value = empty_filler(order_total.Text)
            db_tmp.Fields("omessage").Value = empty_filler(order_message.Text)
            db_tmp.Fields("oinstructions").Value = empty_filler(order_instructions.Text)
            db_tmp.Update()
            db_tmp.Requery()
            'end datebase work
            'close
            db_tmp.Close()
            status_bar.Text = "|Order updated|" & status_bar.Text
            Return 1
        Catch ex As Exception
            status_bar.Text = "error update_order " & ex.ToString & " " & status_bar.Text
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Deletes the customer returned by selected_cid, where 0 means none, together with every order
    ''' carrying that cid. It then recycles both connections and clears the customer and order forms
    ''' and searches. Returns 1 on success and 0 otherwise; the Catch keeps no exception detail,
    ''' only a status bar note.
    ''' </summary>
    Public Function delete_customer()
        Try
            Dim sql As String
            Dim customer_id As Integer = 0
            customer_id = selected_cid()
            If customer_id = 0 Then
                Return 0
            End If

            ' A cid of 42 gives "Delete * from cus where cid=42". The customer row is removed
            ' first, then the orders linked to it, as two separate statements.
            sql = "Delete * from cus where cid=" & customer_id
            ado_connection.Execute(sql)
            sql = "delete * from orders where cid=" & customer_id
            ado_connection.Execute(sql)
            db_connection.Close()
            ado_connection.Close()
            db_connection.Open()
            ado_connection.Open()
            ' The four clear calls run after the reconnect, so neither the forms nor the search
            ' lists still show the deleted customer or its orders.
            clear_customer_search()
            clear_customer()
            clear_order()
            clear_order_search()
            Return 1
        Catch
            status_bar.Text = "Delete_customer failed " & status_bar.Text
            Return 0
        End Try
    End Function
End Class
End Namespace
