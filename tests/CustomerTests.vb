''' <summary>
''' Drives the main window's customer and order panes through their controls and checks the lists,
''' detail fields, stored rows and noted messages. WithCustomers seeds the database copy before
''' Start opens the window. After that, typing in find_customer runs the search, selecting list
''' items fills the detail panes, and buttons and menu items save, update or delete through the
''' selected customer and order. Rows added after Start still show, so the search reads the database
''' each time it runs.
''' </summary>
Public Class CustomerTests
    Inherits Shop

    ''' <summary>
    ''' Seeds three customers: Smith John in Salem as cid 1, Smith Anna and Smythe Bob. Ids follow
    ''' insertion order in the fresh copy. John gets two orders: Old, which is earlier and unpaid,
    ''' and New, which is later, paid and marked for pickup, so New is oid 2.
    ''' </summary>
    Private Function WithCustomers() As Form1
        Sql("INSERT INTO cus (clast, cfirst, ccity) VALUES ('Smith', 'John', 'Salem'), ('Smith', 'Anna', 'Dover'), ('Smythe', 'Bob', 'Rome')")
        Sql("INSERT INTO orders (cid, odate, oddate, oname, opaid, opickup) VALUES (1, '2026-01-01 00:00:00', '2026-01-02 00:00:00', 'Old', 'False', 'False'), (1, '2026-03-01 00:00:00', '2026-03-02 00:00:00', 'New', 'True', 'True')")
        Return Start()
    End Function

    ''' <summary>
    ''' Each row reads last name then first name, for example "Smith Anna".
    ''' </summary>
    Private Shared Function Names(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub Find_by_last_name_and_by_last_first_while_typing_or_on_enter()
        Dim form As Form1 = WithCustomers()
        Sql("INSERT INTO orders (cid, oname, ocity) VALUES (1, 'Undated', 'Dover')")
        ' A partial last name matches both Smiths but not Smythe. They are listed by first name,
        ' and the first row fills the customer pane, hence Anna.
        form.find_customer.Text = "Smi"
        Assert.Equal({"Smith Anna", "Smith John"}, Names(form.customers_list))
        Assert.Equal("Anna", form.customer_first.Text)

        ' A second word narrows the search by first name, leaving only John, whose city and orders
        ' then show.
        form.find_customer.Text = "Smith J"
        Assert.Equal({"Smith John"}, Names(form.customers_list))
        Assert.Equal("Salem", form.customer_city.Text)
        ' Orders are listed newest first, and the undated order comes last with a blank second
        ' column.
        Assert.Equal({"New", "Old", "Undated"}, form.orders_list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal("", form.orders_list.Items(2).SubItems(1).Text)
        ' The first listed order fills the order pane until another one is selected.
        Assert.Equal("New", form.order_name.Text)
        form.orders_list.Items(2).Selected = True
        Assert.Equal("Dover", form.order_city.Text)

        ' Clearing the list first shows that Return runs the search again rather than keeping the
        ' earlier result.
        form.customers_list.Clear()
        Press(form.find_customer, Keys.Return)
        Assert.Equal({"Smith John"}, Names(form.customers_list))
        Assert.Empty(Messages)

    End Sub

    <Fact>
    Public Sub Selecting_a_customer_and_an_order_shows_their_details()
        Dim form As Form1 = WithCustomers()
        ' A search with a single match fills the pane without any row being selected.
        form.find_customer.Text = "Smythe"
        Assert.Equal("Rome", form.customer_city.Text)
        form.find_customer.Text = "Smith"
        ' Index 1 is John, because the two Smiths are ordered by first name.
        form.customers_list.Items(1).Selected = True
        Assert.Equal("John", form.customer_first.Text)
        ' Index 1 is Old, since orders are listed newest first.
        form.orders_list.Items(1).Selected = True
        Assert.Equal("Old", form.order_name.Text)
        Assert.Equal(New Date(2026, 1, 2), form.order_delivery_date.Value.Date)
        Assert.False(form.order_paid.Checked)
        form.orders_list.Items(0).Selected = True
        Assert.True(form.order_paid.Checked)
        Assert.True(form.order_pickup.Checked)
    End Sub

    <Fact>
    Public Sub New_customer_clears_the_panes_and_takes_the_search_words()
        Dim form As Form1 = WithCustomers()
        form.find_customer.Text = "Smith J"
        ' The new-customer button empties both panes and the orders list.
        form.new_customer_button.PerformClick()
        Assert.Equal("", form.customer_city.Text)
        Assert.Equal("", form.order_name.Text)
        Assert.Empty(form.orders_list.Items)
        ' The menu item splits the search words into last name then first name.
        form.find_customer.Text = "Brown Tom"
        form.menu_customer_new.PerformClick()
        Assert.Equal("Brown", form.customer_last.Text)
        Assert.Equal("Tom", form.customer_first.Text)
    End Sub

    <Fact>
    Public Sub Save_stores_a_new_customer_with_its_order_and_formats_the_phones()
        Dim form As Form1 = Start()
        form.find_customer.Text = "Lee Amy"
        form.menu_customer_new.PerformClick()
        ' Ten digits are stored as a formatted phone number, and two extra digits become an
        ' extension. An order phone that already has a dash is stored as typed.
        form.customer_phone_1.Text = "5551234567"
        form.customer_phone_2.Text = "555123456789"
        form.order_name.Text = "Roses"
        form.order_phone_1.Text = "555-1234"
        ' With no customer selected, saving the order stores the new customer first, then stores
        ' the order under it as cid 1.
        form.order_save_button.PerformClick()
        Assert.Equal("Lee", form.customers_list.Items(0).Text)
        Assert.Equal("(555) 123-4567", Sql("SELECT cphone FROM cus"))
        Assert.Equal("(555) 123-4567 x89", Sql("SELECT cphone2 FROM cus"))
        Assert.Equal("555-1234", Sql("SELECT ophone FROM orders WHERE cid = 1"))
        Assert.Equal("Roses", form.order_name.Text)
        Assert.Equal(Date.Today, form.order_order_date.Value.Date)

        ' A second order goes to the selected customer.
        form.order_new.PerformClick()
        form.order_name.Text = "Tulips"
        form.menu_order_save.PerformClick()
        ' The second save reuses the selected customer instead of adding another one.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM cus"))
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM orders WHERE cid = 1"))
        Assert.Equal(2, form.orders_list.Items.Count)
    End Sub

    <Fact>
    Public Sub Save_refuses_an_empty_name_and_skips_an_empty_order()
        Dim form As Form1 = Start()
        form.customer_last.Text = "Lee"
        ' With only the last name filled, the save is refused through a message box and nothing is
        ' stored.
        form.customer_save_button.PerformClick()
        Assert.Equal({"Customer is not saved because either the last name or first name are empty"}, Messages)
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM cus"))

        form.customer_first.Text = "Amy"
        ' With both names set, the customer is stored. The empty order is skipped and reported
        ' only in the status bar.
        form.menu_customer_save.PerformClick()
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM cus"))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM orders"))
        Assert.Contains("|Order is empty Not saved|", form.status_bar.Text)
    End Sub

    <Fact>
    Public Sub Update_and_delete_the_selected_customer_and_order()
        Dim form As Form1 = WithCustomers()
        form.find_customer.Text = "Smith J"
        form.customer_city.Text = "Boston"
        ' Update writes the edited fields back to the selected row, cid 1.
        form.menu_customer_update.PerformClick()
        Assert.Equal("Boston", Sql("SELECT ccity FROM cus WHERE cid = 1"))
        form.order_name.Text = "Newer"
        ' The delivery date is stored as midnight text, in the same form as the seeded rows.
        form.order_delivery_date.Value = New Date(2026, 4, 5)
        form.menu_order_update.PerformClick()
        Assert.Equal("Newer", Sql("SELECT oname FROM orders WHERE oid = 2"))
        Assert.Equal("2026-04-05 00:00:00", Sql("SELECT CAST(oddate AS TEXT) FROM orders WHERE oid = 2"))

        ' Deleting the selected order, New, leaves Old in both the table and the list.
        form.menu_order_delete.PerformClick()
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM orders"))
        Assert.Equal({"Old"}, form.orders_list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' Deleting the customer also removes its remaining order, while the other two customers
        ' stay. The search list is emptied.
        form.menu_customer_delete.PerformClick()
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM orders"))
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM cus"))
        Assert.Empty(form.customers_list.Items)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Update_of_a_row_gone_from_the_table_is_reported()
        Dim form As Form1 = WithCustomers()
        form.find_customer.Text = "Smith J"
        ' Emptying both tables behind the form leaves its selected ids matching no row.
        Sql("DELETE FROM cus")
        Sql("DELETE FROM orders")
        form.menu_customer_update.PerformClick()
        ' A failed customer update shows a message box, while a failed order update only writes to
        ' the status bar.
        Assert.StartsWith("update_customer", Messages.Single())
        form.menu_order_update.PerformClick()
        Assert.StartsWith("error update_order", form.status_bar.Text)
        ' Neither update inserts a replacement row.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM cus"))
    End Sub
End Class
