' Handles the order form's lookup, setup, about and print actions, and keeps order fields in step
' with database lookups. Lookup and setup handlers open separate forms, passing this form and the
' connection string so those forms can read data and write selections back. The product, message
' and instructions code boxes refill their text fields by calling get_value with a table, a filter
' on the typed code and a column name. Leaving the discount box first adjusts order_price and then
' reruns calculate_tax; leaving the delivery box reruns calculate_tax directly. Several handlers
' catch exceptions silently, which leaves fields as they were.
Imports System.Data.OleDb

Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub product_lookup_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles product_lookup_btn.Click
        Try
            Dim product As New product_lookup
            ' myCaller and connection_string must be set before Show, because message_lookup's
            ' Load reads myCaller.connection_string.
            product.myCaller = Me
            product.connection_string = connection_string
            product.Show()
        Catch ex As Exception
            MsgBox("error in product_lookup_btn_click " & ex.ToString)
        End Try
    End Sub
    Private Sub message_lookup_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles message_lookup_btn.Click
        Try
            Dim messages As New message_lookup
            messages.myCaller = Me
            messages.connection_string = connection_string
            messages.Show()
        Catch ex As Exception
            MsgBox("error in message_lookup_btn_click " & ex.ToString)
        End Try
    End Sub
    Private Sub instruction_lookup_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles instruction_lookup_btn.Click
        Try
            Dim instructions As New instruction_lookup
            instructions.myCaller = Me
            instructions.connection_string = connection_string
            instructions.Show()
        Catch ex As Exception
            MsgBox("error in instruction_lookup_btn_click " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the text in order_discount to order_price in one of three ways, then clears the box
    ''' so that leaving it again does not apply the same discount twice.
    ''' </summary>
    Private Sub order_discount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_discount.Leave
        Try
            Dim discount_value As String
            If order_discount.Text <> "" Then
                ' Text starting with a dot is read as a fraction off, so a price of 20 with ".1"
                ' becomes 20 * (1 - 0.1) = 18. The text "0.1" has its dot at index 1, so it skips
                ' this branch and is looked up as a discount name.
                If order_discount.Text.IndexOf(".") = 0 Then
                    ' If a conversion fails, for example because order_price is empty, control
                    ' drops to the silent Catch and calculate_tax is skipped as well.
                    order_price.Text = Convert.ToDouble(order_price.Text) * (1 - Convert.ToDouble(order_discount.Text))
                    order_discount.Text = ""
                Else
                    ' Looks up ddiscount for a discounts row whose dname matches the trimmed text.
                    ' Single quotes are doubled so that a name containing an apostrophe stays
                    ' inside the SQL string literal.
                    discount_value = Me.get_value("discounts", "dname LIKE '" & Replace(Trim(order_discount.Text), "'", "''") & "'", "ddiscount")
                    If Trim(discount_value) <> "" Then
                        If discount_value.IndexOf(".") = 0 Then 'contains a decimal point at index zero = % modifier
                            order_price.Text = Convert.ToDouble(order_price.Text) * (1 - Convert.ToDouble(discount_value))
                        Else
                            ' A stored value without a leading dot is a flat amount, so a price of
                            ' 20 with a stored "5" becomes 15.
                            order_price.Text = Convert.ToDouble(order_price.Text) - Convert.ToDouble(discount_value)
                        End If
                        order_discount.Text = ""
                    Else
                        ' If no discount name matches, the typed text itself is subtracted as an
                        ' amount once, so "5" takes 5 off. Text that is neither a name nor a number
                        ' throws into the empty Catch, which skips calculate_tax and leaves the
                        ' price unchanged.
                        order_price.Text = Convert.ToDouble(order_price.Text) - Convert.ToDouble(order_discount.Text)
                        order_discount.Text = ""
                    End If
                End If
            End If
            ' Runs even when the discount box was empty, so leaving the box refreshes the tax
            ' unless a conversion above threw.
            calculate_tax()
        Catch
        End Try
    End Sub

    Private Sub order_products_code_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles order_products_code.TextChanged
        Try
            ' Fires on every keystroke, so partial codes are looked up too. Name and price come
            ' from two separate lookups with the same filter, and the new price overwrites any
            ' discount applied earlier.
            order_product.Text = Me.get_value("products", "pid LIKE '" & Replace(Trim(order_products_code.Text), "'", "''") & "'", "pproduct")
            order_price.Text = Me.get_value("products", "pid LIKE '" & Replace(Trim(order_products_code.Text), "'", "''") & "'", "pprice")
        Catch
        End Try
    End Sub
    Private Sub orders_message_code_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles orders_message_code.TextChanged
        Try
            ' Same pattern as the product code: the code is trimmed and quote-escaped, and an
            ' exception leaves the previous text in place.
            order_message.Text = Me.get_value("message", "mid LIKE '" & Replace(Trim(orders_message_code.Text), "'", "''") & "'", "messagebody")
        Catch
        End Try
    End Sub
    Private Sub order_code_instructions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_code_instructions.TextChanged
        Try
            order_instructions.Text = Me.get_value("instructions", "iid LIKE '" & Replace(Trim(order_code_instructions.Text), "'", "''") & "'", "instruction")
        Catch
        End Try
    End Sub

    Private Sub menu_setup_instructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_instructions.Click
        Try
            ' Reuses the generic table form for the instructions table. The form receives a ready
            ' adapter whose default "Table" result is mapped to "instructions" and ordered by iid.
            Dim instruction_table As New generic()
            instruction_table.myCaller = Me
            instruction_table.connection_string = connection_string
            instruction_table.m_DataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM instructions ORDER BY iid", connection_string)
            instruction_table.m_DataAdapter.TableMappings.Add("Table", "instructions")
            instruction_table.Show()
        Catch
            MsgBox("Error loading menu_setup_instructions")
        End Try
    End Sub

    Private Sub menu_about_company_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_about_company.Click
        Try
            Dim about_company As New company()
            about_company.Show()
        Catch
            MsgBox("Error in loading about company")
        End Try
    End Sub
    Private Sub menu_about_software_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_about_software.Click
        Try
            Dim about_software As New sfware()
            about_software.Show()
        Catch
            MsgBox("Error in loading about software")
        End Try
    End Sub

    Private Sub paste_above_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paste_above.Click
        Try
            ' Focus moves to order_name only if the copy did not throw.
            copy_customer_to_order()
            order_name.Focus()
        Catch ex As Exception
            MsgBox("Error in copying customer to order")
        End Try
    End Sub

    Private Sub menu_report_invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_report_invoice.Click
        Try
            Dim report As New billing()
            report.myCaller = Me
            report.connection_string = connection_string
            report.Show()
        Catch ex As Exception
            MsgBox("Error in trying to display an invoice")
        End Try
    End Sub

    Private Sub menu_file_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_file_open.Click
        Try
            Dim File_open As New network_open()
            File_open.Show()
        Catch ex As Exception
            MsgBox("Error in trying to display an invoice")
        End Try
    End Sub

    Private Sub menu_about_code_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_about_code.Click
        Try
            Dim unlock As New unlock_code()
            unlock.Show()
        Catch ex As Exception
            MsgBox("Error in trying to display an invoice")
        End Try
    End Sub

    Private Sub menu_setup_discounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_setup_discounts.Click
        Try
            Dim discount_table As New generic()
            discount_table.myCaller = Me
            discount_table.connection_string = connection_string
            ' Same setup as for instructions, but for discounts ordered by did. These are the rows
            ' that order_discount_Leave searches by dname.
            discount_table.m_DataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM discounts ORDER BY did", connection_string)
            discount_table.m_DataAdapter.TableMappings.Add("Table", "discounts")
            discount_table.Show()
        Catch
            MsgBox("Error loading menu_setup_instructions")
        End Try
    End Sub

    Private Sub menu_print_message_card_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_print_message_card.Click
        Try
            ' print_module holds the caller as shared state, so it is set again before each print
            ' call.
            print_module.myCaller = Me
            print_module.print_message_card()
        Catch ex As Exception
            MsgBox("error in menu_print_message_card")
        End Try
    End Sub
    Private Sub order_delivery_amount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles order_delivery_amount.Leave
        Try
            ' Recomputes tax when the delivery amount box loses focus, and ignores any error.
            calculate_tax()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menu_print_invoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_print_invoice.Click
        Try
            print_module.myCaller = Me
            ' The invoice number on the default billing instance is advanced only after
            ' print_main_invoice returns. If printing throws, the number stays unchanged.
            print_module.print_main_invoice()
            My.Forms.billing.myCaller = Me
            My.Forms.billing.increment_invoice_number()
        Catch ex As Exception
            MsgBox("error in menu_print_main_invoice")
        End Try
    End Sub
End Class
End Namespace
