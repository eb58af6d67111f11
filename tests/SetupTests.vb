''' <summary>
''' Checks the setup, file, about and unlock menus against the database copy. Each setup item opens
''' an editor, generic or settings1, over one table; the test edits rows in its DataSet and saves
''' them back. Language, database path and trial state take effect only on the next Start, so tests
''' close the form and start it again. Tests reach windows through Opened, read stored results with
''' Sql, and start an ended trial through StartExpired.
''' </summary>
Public Class SetupTests
    Inherits Shop

    <Fact>
    Public Sub Products_editor_saves_added_changed_and_deleted_rows()
        Sql("INSERT INTO products (pproduct, pprice) VALUES ('Roses', '25.00'), ('Vase', '10.50')")
        Dim form As Form1 = Start()
        form.menu_setup_products.PerformClick()
        Dim editor As generic = Opened(Of generic)()
        ' Edits go straight into the editor's DataSet table, as the grid would make them.
        Dim table As DataTable = editor.m_DataSet.Tables(0)
        table.Rows(0)("pprice") = "30.00"
        table.Rows(1).Delete()
        ' Passing Nothing leaves the id to the database, so Tulips gets id 3 even though row 2 is
        ' deleted.
        table.Rows.Add(Nothing, "Tulips", "12.00")
        ' Saving writes the added, changed and deleted rows, then closes the editor.
        editor.save_btn.PerformClick()
        Assert.Null(Opened(Of generic)())
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM products"))
        ' Order codes read the saved table, so code 1 gives the new price and code 3 gives the
        ' added product.
        form.order_products_code.Text = "1"
        Assert.Equal("30.00", form.order_price.Text)
        form.order_products_code.Text = "3"
        Assert.Equal("Tulips", form.order_product.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Each_setup_menu_edits_its_table()
        Dim form As Form1 = Start()
        Dim menus As New Dictionary(Of MenuItem, String) From {
            {form.menu_setup_language, "lang"}, {form.menu_setup_messages, "message"},
            {form.menu_setup_instructions, "instructions"}, {form.menu_setup_deliveries, "delivery"},
            {form.tax_menu, "tax"}, {form.menu_setup_discounts, "discounts"}}
        For Each menu As KeyValuePair(Of MenuItem, String) In menus
            ' Inserts a row with a null id and text values. The message and instructions tables
            ' hold one text column, so ", 'b'" is dropped for table names starting with m or i.
            Sql("INSERT INTO " & menu.Value & " VALUES (NULL, 'a', 'b')".Replace(", 'b'", If(menu.Value.StartsWith("m") Or menu.Value.StartsWith("i"), "", ", 'b'")))
            menu.Key.PerformClick()
            Dim table As DataTable = Opened(Of generic)().m_DataSet.Tables(0)
            Assert.Equal(menu.Value, table.TableName)
            ' The last row is the one just inserted. Only its first text column changes.
            table.Rows(table.Rows.Count - 1)(1) = "changed"
            Opened(Of generic)().save_btn.PerformClick()
            ' ORDER BY rowid DESC makes the scalar read the newest row.
            Assert.Equal("changed", Sql("SELECT " & table.Columns(1).ColumnName & " FROM " & menu.Value & " ORDER BY rowid DESC"))
        Next
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub A_language_filled_in_and_chosen_in_properties_translates_the_next_start()
        Dim form As Form1 = Start()
        form.menu_setup_language.PerformClick()
        Dim language As generic = Opened(Of generic)()
        language.m_DataSet.Tables(0).Select("english = 'Customers'")(0)("spanish") = "Clientes"
        language.save_btn.PerformClick()
        form.menu_setup_properties.PerformClick()
        Dim settings As settings1 = Opened(Of settings1)()
        settings.m_DataSet.Tables(0).Select("property_name = 'language'")(0)("property_value") = "spanish"
        settings.save_btn.PerformClick()
        ' The label keeps its English text until the next start, which loads the saved language.
        Assert.Equal("Customers", form.lbl_customers.Text)
        form.menu_file_exit.PerformClick()
        Assert.True(form.IsDisposed)

        form = Start()
        Assert.Equal("Clientes", form.lbl_customers.Text)
        Assert.Equal("spanish", form.property_get("language", 1))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub File_open_points_the_next_start_at_another_database_and_blank_goes_back()
        ' other.mdb is a copy of the current database with one extra customer, Far Away.
        IO.File.Copy(IO.Path.Combine(Folder, "database1.mdb"), IO.Path.Combine(Folder, "other.mdb"), True)
        Sql("INSERT INTO cus (clast, cfirst) VALUES ('Far', 'Away')", "other.mdb")
        Dim form As Form1 = Start()
        form.menu_file_open.PerformClick()
        Opened(Of network_open)().path_box.Text = IO.Path.Combine(Folder, "other.mdb")
        ' Saving a path in network_open makes the next Start read that file.
        Opened(Of network_open)().save_btn.PerformClick()
        form.Close()
        form = Start()
        form.find_customer.Text = "Far"
        Assert.Equal(1, form.customers_list.Items.Count)

        form.menu_file_open.PerformClick()
        ' A blank path sends the next start back to database1.mdb, where Far does not exist.
        Opened(Of network_open)().path_box.Text = ""
        Opened(Of network_open)().save_btn.PerformClick()
        form.Close()
        form = Start()
        form.find_customer.Text = "Far"
        Assert.Empty(form.customers_list.Items)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub About_menus_open_their_windows()
        Dim form As Form1 = Start()
        form.menu_about_software.PerformClick()
        Assert.Equal(form.Text, Opened(Of sfware)().title_label.Text)
        form.menu_about_company.PerformClick()
        Assert.Equal("http://www.vendor.example", Opened(Of company)().address_label.Text)
    End Sub

    ' Mono throws when the window that it is showing closes itself while loading, as the trial
    ' check makes it do; the program ends all the same.
    Private Shared Function StartExpired() As Form1
        Dim form As Form1 = My.Forms.Form1
        Assert.Throws(Of NullReferenceException)(AddressOf form.Show)
        Return form
    End Function

    Private Shared Sub ManyCustomers()
        ' A recursive query inserts Doe with first names J1 to J201: 201 customers, one more than
        ' 200.
        Sql("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 201) INSERT INTO cus (clast, cfirst) SELECT 'Doe', 'J' || i FROM n")
    End Sub

    <Fact>
    Public Sub A_search_listing_over_200_customers_ends_the_trial_at_the_next_start()
        ManyCustomers()
        Dim form As Form1 = Start()
        form.find_customer.Text = "Doe"
        ' Listing all 201 customers sets the unlock_code row's extra to 0, and the next start
        ' reads this as an ended trial.
        Assert.Equal(201, form.customers_list.Items.Count)
        Assert.Equal("0", Sql("SELECT extra FROM property WHERE property_name = 'unlock_code'"))
        form.Close()

        ' That start notes the trial message and then the Enter Code dialog, and disposes the
        ' form.
        Assert.True(StartExpired().IsDisposed)
        Assert.StartsWith("Thank you for using the trial version", Messages(0))
        Assert.Equal("Enter Code", Messages(1))
    End Sub

    <Fact>
    Public Sub A_wrong_code_keeps_an_expired_trial_expired()
        ManyCustomers()
        Dim form As Form1 = Start()
        form.find_customer.Text = "Doe"
        form.menu_about_code.PerformClick()
        Opened(Of unlock_code)().code_box.Text = "1234"
        ' The typed code is stored as the unlock_code value even though it does not unlock.
        Opened(Of unlock_code)().save_btn.PerformClick()
        Assert.Equal("1234", Sql("SELECT property_value FROM property WHERE property_name = 'unlock_code'"))
        form.Close()

        ' At the next start, Answer fills the Enter Code dialog with another wrong code. The code
        ' is stored, but the form still closes, and a further start ends the same way.
        Answer = Sub(dialog)
                     If TypeOf dialog Is unlock_code Then
                         CType(dialog, unlock_code).code_box.Text = "4321"
                         CType(dialog, unlock_code).save_btn.PerformClick()
                     End If
                 End Sub
        Assert.True(StartExpired().IsDisposed)
        Assert.Equal("4321", Sql("SELECT property_value FROM property WHERE property_name = 'unlock_code'"))
        Assert.True(StartExpired().IsDisposed)
    End Sub

    <Fact>
    Public Sub A_missing_database_offers_the_network_setup()
        ' Points db_location at a file that does not exist. Loading reports the error once and
        ' opens network_open without creating the file.
        Sql("UPDATE property SET property_value = '" & IO.Path.Combine(Folder, "missing.mdb") & "' WHERE property_name = 'db_location'")
        Assert.NotNull(Start().customers_list)
        Assert.StartsWith("An error occured in Form1_Load", Messages.Single())
        Assert.NotNull(Opened(Of network_open)())
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "missing.mdb")))
    End Sub
End Class
