Imports System.Reflection

Public Class OrderTests
    Inherits Shop

    ''' <summary>
    ''' Seeds John with full address fields and one priced order, then searches for Smith, so John
    ''' and that order fill the panes when the test begins.
    ''' </summary>
    Private Function WithCustomer() As Form1
        Sql("INSERT INTO cus (clast, cfirst, ccompany, caddress, ccity, cstate, czip, cphone) VALUES ('Smith', 'John', 'Acme', '1 Elm St', 'Salem', 'OR', '97301', '(555) 123-4567')")
        Sql("INSERT INTO orders (cid, odate, oddate, oname, oproduct, oprice, opaid, opickup) VALUES (1, '2026-01-01 00:00:00', '2026-01-02 00:00:00', 'Old', 'Lilies', '30.00', 'False', 'False')")
        Dim form As Form1 = Start()
        form.find_customer.Text = "Smith"
        Return form
    End Function

    ' Leaving a field, as its Leave handlers see it.
    Private Shared Sub Leave(ByVal control As Control)
        ' OnLeave is protected on Control, so it is reached by reflection and called with empty
        ' event arguments.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Copy_saves_the_order_again_and_New_clears_it()
        Dim form As Form1 = WithCustomer()
        ' Copy saves the shown order again as a new row for the same customer, so the table and
        ' the list each hold two orders.
        form.order_duplicate.PerformClick()
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM orders WHERE cid = 1 AND oproduct = 'Lilies'"))
        Assert.Equal(2, form.orders_list.Items.Count)

        ' New clears the order fields and sets the delivery date to tomorrow.
        form.order_new_button.PerformClick()
        Assert.Equal("", form.order_product.Text)
        Assert.Equal(Date.Today.AddDays(1), form.order_delivery_date.Value.Date)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Star_button_and_copy_symbol_copy_the_customer_into_the_order()
        Dim form As Form1 = WithCustomer()
        form.order_new.PerformClick()
        ' paste_above copies the customer's name, last then first, and the address fields into the
        ' order.
        form.paste_above.PerformClick()
        Assert.Equal("Smith John", form.order_name.Text)
        Assert.Equal("97301", form.order_zip.Text)
        form.order_new.PerformClick()
        ' A lone star typed as the order name makes the same copy, including the phone.
        form.order_name.Text = "*"
        Assert.Equal("Smith John", form.order_name.Text)
        Assert.Equal("(555) 123-4567", form.order_phone_1.Text)
    End Sub

    <Fact>
    Public Sub Leaving_city_delivery_discount_and_tax_prices_the_order()
        ' Seeds a delivery fee for Salem, a tax rate for OR, and two named discounts: one is a
        ' fraction below 1 and one is an amount.
        Sql("INSERT INTO delivery (dcity, ddelivery) VALUES ('Salem', '10')")
        Sql("INSERT INTO tax (tstate, ttax) VALUES ('OR', '0.05')")
        Sql("INSERT INTO discounts (dname, ddiscount) VALUES ('vip', '.1'), ('five', '5')")
        Dim form As Form1 = WithCustomer()
        form.order_new.PerformClick()
        form.order_city.Text = "Salem"
        ' Leaving the city field looks up its delivery fee.
        Leave(form.order_city)
        Assert.Equal("10", form.order_delivery_amount.Text)
        form.order_state.Text = "OR"
        form.order_price.Text = "100"
        ' While tax_delivery is on, tax covers price plus delivery: (100 + 10) × 0.05 = 5.5.
        Leave(form.order_delivery_amount)
        Assert.Equal(5.5, CDbl(form.order_tax.Text), 6)
        Leave(form.order_tax)
        ' Leaving tax sums 100 + 10 + 5.5 = 115.50 and rewrites the price with two decimals.
        Assert.Equal("115.50", form.order_total.Text)
        Assert.Equal("100.00", form.order_price.Text)

        ' A discount below 1 is a fraction taken off the price: 100 × (1 − 0.25) = 75. Tax is then
        ' (75 + 10) × 0.05 = 4.25.
        form.order_discount.Text = ".25"
        Leave(form.order_discount)
        Assert.Equal(75.0, CDbl(form.order_price.Text), 6)
        Assert.Equal(4.25, CDbl(form.order_tax.Text), 6)
        ' A name is looked up in discounts. vip's .1 takes 10% off the current price, 75 → 67.5,
        ' so discounts compound.
        form.order_discount.Text = "vip"
        Leave(form.order_discount)
        Assert.Equal(67.5, CDbl(form.order_price.Text), 6)
        ' five's value of 5 is not below 1, so it is subtracted as an amount: 67.5 − 5 = 62.5.
        form.order_discount.Text = "five"
        Leave(form.order_discount)
        Assert.Equal(62.5, CDbl(form.order_price.Text), 6)
        ' A typed amount is treated the same way: 62.5 − 2.5 = 60.
        form.order_discount.Text = "2.5"
        Leave(form.order_discount)
        Assert.Equal(60.0, CDbl(form.order_price.Text), 6)
        ' Leaving again with the same text does not apply the discount a second time.
        Leave(form.order_discount)
        Assert.Equal(60.0, CDbl(form.order_price.Text), 6)

        ' Finds the tax_delivery row in the first 500 rows of form.properties and switches it off
        ' in memory. Tax then covers the price alone: 60 × 0.05 = 3.
        form.properties(Enumerable.Range(0, 500).First(Function(i) form.properties(i, 0) = "tax_delivery"), 1) = "False"
        Leave(form.order_delivery_amount)
        Assert.Equal(3.0, CDbl(form.order_tax.Text), 6)
    End Sub

    <Fact>
    Public Sub Codes_fill_product_price_message_and_instructions()
        Sql("INSERT INTO products (pproduct, pprice) VALUES ('Roses', '25.00')")
        Sql("INSERT INTO message (messagebody) VALUES ('Happy birthday')")
        Sql("INSERT INTO instructions (instruction) VALUES ('Ring twice')")
        Dim form As Form1 = Start()
        ' Each code picks the row with that id. With one row per table, code 1 is that row.
        form.order_products_code.Text = "1"
        form.orders_message_code.Text = "1"
        form.order_code_instructions.Text = "1"
        Assert.Equal("Roses", form.order_product.Text)
        Assert.Equal("25.00", form.order_price.Text)
        Assert.Equal("Happy birthday", form.order_message.Text)
        Assert.Equal("Ring twice", form.order_instructions.Text)
    End Sub

    <Fact>
    Public Sub Lookups_fill_the_order_from_the_selected_rows()
        Sql("INSERT INTO products (pproduct, pprice) VALUES ('Roses', '25.00'), ('Vase', '10.50')")
        Sql("INSERT INTO message (messagebody) VALUES ('Get well')")
        Sql("INSERT INTO instructions (instruction) VALUES ('Leave at door')")
        Dim form As Form1 = Start()
        form.product_lookup_btn.PerformClick()
        Dim products As product_lookup = Opened(Of product_lookup)()
        ' Choosing both products appends each name padded by spaces and sums their prices: 25.00 +
        ' 10.50 = 35.5.
        products.products_grid.SelectAll()
        products.select_products.PerformClick()
        Assert.Contains(" Roses ", form.order_product.Text)
        Assert.Contains(" Vase ", form.order_product.Text)
        Assert.Equal("35.5", form.order_price.Text)

        form.message_lookup_btn.PerformClick()
        Dim messages As message_lookup = Opened(Of message_lookup)()
        ' The selected message is copied with a space on either side, and the instruction is
        ' copied the same way.
        messages.message_grid.Rows(0).Selected = True
        messages.select_button.PerformClick()
        Assert.Equal(" Get well ", form.order_message.Text)

        form.instruction_lookup_btn.PerformClick()
        Dim instructions As instruction_lookup = Opened(Of instruction_lookup)()
        instructions.instruction_grid.Rows(0).Selected = True
        instructions.select_button.PerformClick()
        Assert.Equal(" Leave at door ", form.order_instructions.Text)
        ' The lookup window closes itself after a selection.
        Assert.Null(Opened(Of instruction_lookup)())
    End Sub
End Class
