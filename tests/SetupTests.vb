Public Class SetupTests
    Inherits Shop

    <Fact>
    Public Sub Products_editor_saves_added_changed_and_deleted_rows()
        Sql("INSERT INTO products (pproduct, pprice) VALUES ('Roses', '25.00'), ('Vase', '10.50')")
        Dim form As Form1 = Start()
        form.menu_setup_products.PerformClick()
        Dim editor As generic = Opened(Of generic)()
        Dim table As DataTable = editor.m_DataSet.Tables(0)
        table.Rows(0)("pprice") = "30.00"
        table.Rows(1).Delete()
        table.Rows.Add(Nothing, "Tulips", "12.00")
        editor.save_btn.PerformClick()
        Assert.Null(Opened(Of generic)())
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM products"))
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
            {form.tax_menu, "tax"}, {form.MenuItem2, "discounts"}}
        For Each menu As KeyValuePair(Of MenuItem, String) In menus
            Sql("INSERT INTO " & menu.Value & " VALUES (NULL, 'a', 'b')".Replace(", 'b'", If(menu.Value.StartsWith("m") Or menu.Value.StartsWith("i"), "", ", 'b'")))
            menu.Key.PerformClick()
            Dim table As DataTable = Opened(Of generic)().m_DataSet.Tables(0)
            Assert.Equal(menu.Value, table.TableName)
            table.Rows(table.Rows.Count - 1)(1) = "changed"
            Opened(Of generic)().save_btn.PerformClick()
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
        Assert.Equal("Customers", form.lbl_customers.Text)
        form.menu_file_exit.PerformClick()
        Assert.True(form.IsDisposed)

        form = Start()
        Assert.Equal("Clientes", form.lbl_customers.Text)
        Assert.Equal("spanish", form.property_get("language", 1))
        Assert.Empty(Messages)
    End Sub
End Class
