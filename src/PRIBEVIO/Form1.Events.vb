' Event handlers and helpers of the main form that tie the customer search box, customer list,
' order list and order entry fields together. Typing in the search box, or pressing Enter in it,
' reloads the customer list. Selecting a customer clears the panes and loads that customer and
' their orders, and selecting an order loads it into the order fields. Both lists are read from
' the third column (SubItems(2)) of the selected row, whose value is passed on as the customer or
' order id. Order money fields fill in steps: leaving the city looks up a delivery charge,
' calculate_tax derives tax from the state and price, and leaving the tax field totals and
' reformats all four amounts.
Imports System
Imports System.Collections
Imports System.Windows.Forms
Imports System.Data.OleDb

Imports ADODB


Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 after deleting the selected order and refreshing the panes. Returns 0 when no
    ''' order is selected or any step throws, and in that case prefixes a failure note to the status
    ''' text already shown.
    ''' </summary>
    Public Function delete_order()
        Try
            Dim sqlcommand As String
            Dim oid As Integer = 0
            ' selected_oid returns 0 both when nothing is selected and when the id cell cannot be
            ' read, so 0 means "no order" here.
            oid = selected_oid()
            If oid = 0 Then
                delete_order = 0
                Exit Function
            End If

            sqlcommand = "delete * from orders where oid=" & oid
            ado_connection.Execute(sqlcommand)

            ' Both connections are cycled after the ADO delete and before the panes are rebuilt. A
            ' throw from here on reaches the catch and returns 0 even though the delete has
            ' already run.
            db_connection.Close()
            ado_connection.Close()
            db_connection.Open()
            ado_connection.Open()
            clear_order() : clear_order_search()
            ' The order list is rebuilt for whichever customer is still selected in the customer
            ' list.
            build_orders(selected_cid())
            delete_order = 1
        Catch
            status_bar.Text = "Delete_order failed " & status_bar.Text
            delete_order = 0
        End Try
    End Function


    ''' <summary>
    ''' Reads the id from the third column of the selected customer row. With several rows selected
    ''' the last one wins, and with none selected the result is 0. A cell that cannot convert to
    ''' Integer throws, which also yields 0.
    ''' </summary>
    Function selected_cid()
        Try
            Dim item As ListViewItem
            Dim selected_customer As Integer

            If customers_list.Items.Count > 0 Then
                For Each item In customers_list.SelectedItems
                    ' The trimmed text is converted implicitly to Integer, e.g. " 42 " becomes 42.
                    selected_customer = Trim(item.SubItems(2).Text)
                Next
            End If
            selected_cid = selected_customer
        Catch
            selected_cid = 0
        End Try

    End Function


    ''' <summary>
    ''' Same rules as selected_cid, applied to the order list.
    ''' </summary>
    Function selected_oid()
        Try

            Dim item As ListViewItem
            Dim selected_order As Integer

            If orders_list.Items.Count > 0 Then
                For Each item In orders_list.SelectedItems
                    selected_order = Trim(item.SubItems(2).Text)
                Next
            End If
            selected_oid = selected_order
        Catch
            selected_oid = 0
        End Try

    End Function


    ''' <summary>
    ''' ListView.Clear removes columns as well as items. Clearing find_customer raises its
    ''' TextChanged handler, which on empty text also clears the customer and order panes.
    ''' </summary>
    Function clear_customer_search()
        Try
            customers_list.Clear()
            find_customer.Clear()
        Catch
        End Try
    End Function


    ''' <summary>
    ''' A DateTimePicker always holds a date, so both card expiry pickers are reset to two months
    ''' from today rather than to a blank.
    ''' </summary>
    Function clear_customer()
        Try
            customer_last.Text = ""
            customer_first.Text = ""
            customer_company.Text = ""
            customer_type.Text = ""
            customer_address.Text = ""
            customer_city.Text = ""
            customer_state.Text = ""
            customer_zip.Text = ""
            customer_phone_1.Text = ""
            customer_phone_2.Text = ""
            customer_phone_3.Text = ""
            customer_info.Text = ""
            customer_email.Text = ""
            customer_www.Text = ""
            customer_card_type_1.Text = ""
            customer_card_number_1.Text = ""
            customer_card_expire_1.Value = Date.Today.AddMonths(2)
            customer_card_type_2.Text = ""
            customer_card_number_2.Text = ""
            customer_card_expire_2.Value = Date.Today.AddMonths(2)
            customer_memo.Text = ""
        Catch
        End Try
    End Function



    ''' <summary>
    ''' Order date defaults to today and delivery date to tomorrow. AddDays rolls over months, e.g.
    ''' the 31st gives the 1st of the next month.
    ''' </summary>
    Function clear_order()
        Try
            order_order_date.Value = System.DateTime.Today
            order_delivery_date.Value = Date.Today.AddDays(1)
            order_pickup.Checked = False
            order_paid.Checked = False
            order_name.Text = ""
            order_company.Text = ""
            order_address.Text = ""
            order_city.Text = ""
            order_state.Text = ""
            order_zip.Text = ""
            order_phone_1.Text = ""
            order_phone_2.Text = ""
            order_phone_3.Text = ""
            order_product.Text = ""
            order_price.Text = ""
            order_discount.Text = ""
            order_delivery_amount.Text = ""
            order_tax.Text = ""
            order_total.Text = ""
            order_message.Text = ""
            order_instructions.Text = ""

            order_products_code.Text = ""
            orders_message_code.Text = ""
            order_code_instructions.Text = ""


        Catch
        End Try
    End Function


    ''' <summary>
    ''' Removes both items and columns from the order list.
    ''' </summary>
    Function clear_order_search()
        Try
            orders_list.Clear()
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Looks up ddelivery in the delivery table for a row whose dcity matches the order city.
    ''' Apostrophes are doubled, so O'Fallon is sent as 'O''Fallon'. An empty lookup result leaves
    ''' any amount already typed in place.
    ''' </summary>
    Function calculate_delivery()
        Try
            Dim delivery As String
            delivery = get_value("delivery", "dcity LIKE '" & Replace(Trim(order_city.Text), "'", "''") & "'", "ddelivery")
            If Trim(delivery) <> "" Then order_delivery_amount.Text = delivery

        Catch
        End Try

    End Function


    Function calculate_total()
        Try
            If Trim(order_price.Text) = "" Then order_price.Text = "0.00"
            If Trim(order_delivery_amount.Text) = "" Then order_delivery_amount.Text = "0.00"
            If Trim(order_tax.Text) = "" Then order_tax.Text = "0.00"

            Console.WriteLine(property_get("currency_format", 1))
            ' Assigning the Double sum to Text converts it with the current culture; the lines
            ' below then reformat it.
            order_total.Text = Convert.ToDouble(order_price.Text) + Convert.ToDouble(order_delivery_amount.Text) + Convert.ToDouble(order_tax.Text)

            order_price.Text = String.Format(property_get("currency_format", 1), Convert.ToDouble(order_price.Text))
            order_delivery_amount.Text = String.Format(property_get("currency_format", 1), Convert.ToDouble(order_delivery_amount.Text))
            order_tax.Text = String.Format(property_get("currency_format", 1), Convert.ToDouble(order_tax.Text))
            order_total.Text = String.Format(property_get("currency_format", 1), Convert.ToDouble(order_total.Text))
        Catch
            Console.WriteLine("error calculating total")

        End Try

    End Function


    ''' <summary>
    ''' With no state, only a blank tax field is set to "0" and any existing tax is kept, and an
    ''' unknown state gives 0.00. Otherwise tax is price × rate, or (price + delivery) × rate when
    ''' tax_delivery is set and a delivery amount is present. For example, price 100, delivery 10
    ''' and rate 0.07 give 7.7 with tax_delivery and 7 without it. The result is left unformatted
    ''' for calculate_total.
    ''' </summary>
    Function calculate_tax()

        Try
            Dim tax As String
            If Trim(order_state.Text) = "" Then
                If Trim(order_tax.Text) = "" Then order_tax.Text = "0"
                Exit Function
            End If

            ' Apostrophes are doubled as in calculate_delivery.
            tax = get_value("tax", "tstate LIKE '" & Replace(Trim(order_state.Text), "'", "''") & "'", "ttax")

            If Trim(tax) = "" Then
                order_tax.Text = "0.00"
                Exit Function
            End If


            If property_get("tax_delivery", 1) Then
                If Trim(order_delivery_amount.Text) <> "" Then
                    Try
                        order_tax.Text = (Convert.ToDouble(order_price.Text) + Convert.ToDouble(order_delivery_amount.Text)) * Convert.ToDouble(tax)
                    Catch ex As Exception
                        ' Falls back to taxing the price alone when the price and delivery amounts
                        ' cannot be summed.
                        order_tax.Text = Convert.ToDouble(order_price.Text) * Convert.ToDouble(tax)
                    End Try
                Else
                    Try
                        ' If the price cannot be converted, the previous tax text stays.
                        order_tax.Text = Convert.ToDouble(order_price.Text) * Convert.ToDouble(tax)
                    Catch ex As Exception
                    End Try

                End If
            Else
                Try
                    order_tax.Text = Convert.ToDouble(order_price.Text) * Convert.ToDouble(tax)
                Catch ex As Exception
                End Try
            End If

        Catch
            Console.WriteLine("Could not calculate tax")
        End Try

    End Function


    ''' <summary>
    ''' Nothing and the empty string both compare equal to "" in VB, so both become a single space.
    ''' Any other string, including whitespace, is returned unchanged.
    ''' </summary>
    Function empty_filler(ByVal testit As String) As String
        If testit = "" Then Return " " Else Return testit
    End Function

    ''' <summary>
    ''' Focus moves to the last-name field even if preparation throws.
    ''' </summary>
    Private Sub new_customer_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_customer_button.Click
        Try
            customer_new_prepare()

            customer_last.Focus()
        Catch
            customer_last.Focus()
        End Try
    End Sub


    ''' <summary>
    ''' Resets every pane for a new customer and seeds the name from the search text. "Smith John"
    ''' puts Smith in last and John in first, while a single word goes only to last. Only the first
    ''' two space-separated parts are used.
    ''' </summary>
    Function customer_new_prepare()
        Try

            Dim searchstring As String
            Dim sections As String()

            ' Captured before clear_customer_search empties the search box.
            searchstring = find_customer.Text
            clear_customer()
            clear_customer_search()
            clear_order_search()
            clear_order()
            'if we have a search string transfer it to first and last name
            If Trim(searchstring) <> "" Then
                If customers_list.Items.Count = 0 Then
                    If searchstring.IndexOf(" ") <> -1 Then
                        sections = searchstring.Split(" ")
                        customer_last.Text = sections(0)
                        customer_first.Text = sections(1)
                    Else
                        customer_last.Text = Trim(searchstring)
                    End If
                End If
            End If

        Catch
        End Try

    End Function

    ''' <summary>
    ''' The panes are cleared before loading, so when the selection is removed they simply stay
    ''' empty. Each selected row's id loads the customer and rebuilds their orders. Any error is
    ''' shown in a message box with its full exception text.
    ''' </summary>
    Private Sub customers_list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles customers_list.SelectedIndexChanged
        Dim item As ListViewItem
        Try
            clear_order_search()
            clear_order()
            clear_customer()
            For Each item In customers_list.SelectedItems
                load_customer_verify(Trim(item.SubItems(2).Text))
                build_orders(Trim(item.SubItems(2).Text))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' DBNull becomes an empty string, and any other value becomes its ToString text.
    ''' </summary>
    Function null_killer(ByVal nullornot As Object) As String
        If nullornot Is System.DBNull.Value Then Return "" Else Return nullornot.ToString
    End Function

    ''' <summary>
    ''' The order fields are not cleared first; each selected row's id is passed to
    ''' load_order_verify.
    ''' </summary>
    Private Sub orders_list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orders_list.SelectedIndexChanged
        Dim item As ListViewItem
        Try
            For Each item In orders_list.SelectedItems
                load_order_verify(Trim(item.SubItems(2).Text))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub customer_save_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles customer_save_button.Click
        saver()
    End Sub

    ''' <summary>
    ''' Selecting all the text on mouse up lets the next keystroke replace the previous query.
    ''' </summary>
    Private Sub find_customer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles find_customer.MouseUp
        Try
            find_customer.SelectAll()
        Catch
        End Try
    End Sub

  
    Private Sub find_customer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles find_customer.TextChanged


        Try

            ' The Length test alone decides here, so this runs only when the box is truly empty.
            ' It then clears both lists and both field panes.
            If find_customer.Text.Length = 0 And Trim(find_customer.Text) = "" Then
                customers_list.Clear()
                clear_customer()
                orders_list.Clear()
                clear_order()
            End If


            ' automatic_search_on is the minimum length before a search runs. previous_count keeps the
            ' count from before the reload, so the customer and order panes are cleared only when a
            ' non-empty result drops to zero.
            If find_customer.Text.Length >= automatic_search_on Then
                Dim previous_count As Integer = customers_list.Items.Count
                load_customers_maker(Trim(find_customer.Text))
                If customers_list.Items.Count = 0 Then
                    If previous_count > 0 Then
                        clear_customer()
                        clear_order()
                        orders_list.Clear()
                    End If
                End If

            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Enter runs the search whatever the length, so queries shorter than automatic_search_on can
    ''' still be searched on demand.
    ''' </summary>
    Private Sub find_customer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles find_customer.KeyDown
        'if hit enter load customers
        Try


            If e.KeyCode = Keys.Return Then
                load_customers_maker(Trim(find_customer.Text))
            End If
        Catch
        End Try
    End Sub


    Private Sub order_save_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_save_button.Click

        saver()
    End Sub

    Private Sub order_new_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_new_button.Click
        clear_order()
        order_pickup.Focus()
    End Sub

    ''' <summary>
    ''' Input containing any of ( ) . or - is returned unchanged. When the length is at least
    ''' phone_digits, three substrings, each with a start and length from the phone_format_0 to
    ''' phone_format_2 properties, fill phone_format_string. Characters beyond phone_digits go with
    ''' that result into phone_format2_string, e.g. with phone_digits 10 a 12-character input passes
    ''' its last 2 characters. Shorter input is returned unchanged. Because the parameter is ByRef,
    ''' the caller's variable changes too.
    ''' </summary>
    Private Function phone_number_format(ByRef phone_number As String)
        Try
            Dim phone_digits As Integer = property_get("phone_digits", 1)
            Dim formatted_number
            If phone_number.LastIndexOf("(") <> -1 Or phone_number.LastIndexOf(")") <> -1 Or phone_number.LastIndexOf(".") <> -1 Or phone_number.LastIndexOf("-") <> -1 Then
                Return phone_number
            End If

            ' Equivalent to Length >= phone_digits.
            If phone_number.Length = phone_digits Or phone_number.Length > phone_digits Then
                formatted_number = String.Format( _
                        property_get("phone_format_string", 1), _
                        phone_number.Substring(property_get("phone_format_0", 1), property_get("phone_format_0", 2)), _
                        phone_number.Substring(property_get("phone_format_1", 1), property_get("phone_format_1", 2)), _
                        phone_number.Substring(property_get("phone_format_2", 1), property_get("phone_format_2", 2)))
                If phone_number.Length > phone_digits Then
                    phone_number = String.Format(property_get("phone_format2_string", 1), _
                        formatted_number, _
                        phone_number.Substring(phone_digits, phone_number.Length - phone_digits))

                Else
                    phone_number = formatted_number
                End If

            End If


            Return phone_number

        Catch
            status_bar.Text = "error in customer_phone_1_leave"
            Return phone_number

        End Try

    End Function

    Private Sub order_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_print.Click
        print_main_form()
    End Sub

    ''' <summary>
    ''' Calls saver first when the customer list is empty, then gives print_module this form through
    ''' myCaller before printing.
    ''' </summary>
    Function print_main_form()
        Try
            If customers_list.Items.Count = 0 Then saver()
            print_module.myCaller = Me
            print_module.print_main_information()
        Catch
            status_bar.Text = "Error in printing customer"
        End Try
    End Function

    Private Sub menu_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_about.Click

    End Sub

    Private Sub order_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_new.Click
        clear_order()
        order_pickup.Focus()
    End Sub

    Private Sub menu_customer_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_customer_new.Click
        Try
            customer_new_prepare()

            customer_last.Focus()
        Catch
        End Try
    End Sub

    Private Sub menu_customer_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_customer_save.Click
        saver()
    End Sub

    Private Sub menu_order_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_order_save.Click
        saver()
    End Sub

    Private Sub menu_customer_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_customer_update.Click
        Try
            Console.WriteLine(update_customer())
        Catch
        End Try
    End Sub

    Private Sub menu_order_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_order_update.Click
        update_order()
    End Sub

    Private Sub menu_customer_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_customer_delete.Click
        delete_customer()
    End Sub

    Private Sub menu_order_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_order_delete.Click
        delete_order()
    End Sub

    Private Sub order_city_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles order_city.Leave
        Try
            calculate_delivery()
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Leaving the price field triggers no recalculation; the total is refreshed only when the tax
    ''' field is left.
    ''' </summary>
    Private Sub order_price_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles order_price.Leave
        Try

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Leaving the tax field recomputes and reformats the total.
    ''' </summary>
    Private Sub order_tax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles order_tax.Leave
        Try
            calculate_total()

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Typing the copy_symbol property value anywhere in the order name copies the customer's
    ''' contact data into the order. Copying rewrites order_name, so this handler runs again on the
    ''' rebuilt name.
    ''' </summary>
    Private Sub order_name_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles order_name.TextChanged
        Try
            If order_name.Text.IndexOf(property_get("copy_symbol", 1)) <> -1 Then
                copy_customer_to_order()
            End If
        Catch

        End Try

    End Sub


    Function copy_customer_to_order()
        Try
            ' The order name is built as last name, a space, then first name.
            order_name.Text = customer_last.Text & " " & customer_first.Text
            order_company.Text = customer_company.Text
            order_address.Text = customer_address.Text
            order_city.Text = customer_city.Text
            order_state.Text = customer_state.Text
            order_zip.Text = customer_zip.Text
            order_phone_1.Text = customer_phone_1.Text
            order_phone_2.Text = customer_phone_2.Text
            order_phone_3.Text = customer_phone_3.Text
        Catch
        End Try

    End Function

    ''' <summary>
    ''' Each setup menu opens a new generic window with this form as caller, the connection string,
    ''' and an adapter over one table. TableMappings renames the adapter's default "Table" source so
    ''' the filled DataSet table carries the table's own name, here lang.
    ''' </summary>
    Private Sub menu_setup_language_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_language.Click
        Try
            Dim tempgeneric As New generic
            tempgeneric.myCaller = Me
            tempgeneric.connection_string = connection_string
            tempgeneric.m_DataAdapter = New OleDbDataAdapter("SELECT * FROM lang ORDER BY lid", connection_string)

            tempgeneric.m_DataAdapter.TableMappings.Add("Table", "lang")

            tempgeneric.Show()
        Catch
            MsgBox("Error loading the language settings ")
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the language editor, for products ordered by pid.
    ''' </summary>
    Private Sub menu_setup_products_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_products.Click
        Try
            Dim tempgeneric As New generic
            tempgeneric.myCaller = Me
            tempgeneric.connection_string = connection_string
            tempgeneric.m_DataAdapter = New OleDbDataAdapter("SELECT * FROM products ORDER BY pid", connection_string)

            tempgeneric.m_DataAdapter.TableMappings.Add("Table", "products")

            tempgeneric.Show()
        Catch
            MsgBox("Error loading the database products")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for the message table ordered by mid.
    ''' </summary>
    Private Sub menu_setup_messages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_messages.Click
        Try
            Dim tempgeneric As New generic
            tempgeneric.myCaller = Me
            tempgeneric.connection_string = connection_string
            tempgeneric.m_DataAdapter = New OleDbDataAdapter("SELECT * FROM message ORDER BY mid", connection_string)

            tempgeneric.m_DataAdapter.TableMappings.Add("Table", "message")

            tempgeneric.Show()
        Catch
            MsgBox("Error loading the messages")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for the delivery table that calculate_delivery reads.
    ''' </summary>
    Private Sub menu_setup_deliveries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_deliveries.Click
        Try
            Dim tempgeneric As New generic
            tempgeneric.myCaller = Me
            tempgeneric.connection_string = connection_string
            tempgeneric.m_DataAdapter = New OleDbDataAdapter("SELECT * FROM delivery ORDER BY did", connection_string)

            tempgeneric.m_DataAdapter.TableMappings.Add("Table", "delivery")

            tempgeneric.Show()
        Catch
            MsgBox("Error loading menu_setup_deliveries")
        End Try

    End Sub

    ''' <summary>
    ''' settings1 is shown without a caller or connection string being passed.
    ''' </summary>
    Private Sub menu_setup_properties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_properties.Click

        Try
            Dim tempgeneric As New settings1
            tempgeneric.Show()
        Catch
            MsgBox("Error loading the database setup")
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern, for the tax table that calculate_tax reads.
    ''' </summary>
    Private Sub tax_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tax_menu.Click
        Try
            Dim tempgeneric As New generic
            tempgeneric.myCaller = Me
            tempgeneric.connection_string = connection_string
            tempgeneric.m_DataAdapter = New OleDbDataAdapter("SELECT * FROM tax ORDER BY tid", connection_string)

            tempgeneric.m_DataAdapter.TableMappings.Add("Table", "tax")

            tempgeneric.Show()
        Catch
            MsgBox("Error loading the tax menu")
        End Try
    End Sub

    Private Sub order_duplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_duplicate.Click
        ' The order on screen is saved again as a new order of the selected customer.
        save_order(selected_cid())
        ' Rebuilt with the same customer id the save used.
        build_orders(selected_cid())
    End Sub

    Private Sub menu_print_work_order_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_print_work_order.Click
        print_main_form()
    End Sub

    Private Sub menu_file_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_file_exit.Click
        ' Closes the main form.
        Close()
    End Sub
End Class
End Namespace
