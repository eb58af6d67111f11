''' <summary>
''' Seeds a Spanish label, the chosen language and automatic_search_on before Start, then checks
''' that the window loads them without a message. It then saves a customer built from the search
''' words and restarts. With automatic_search_on at 3, a two-letter search lists nothing, while
''' three letters find Rose Ann.
''' </summary>
Public Class StartTests
    Inherits Shop

    <Fact>
    Public Sub Start_loads_the_settings_and_a_saved_customer_shows_after_a_restart()
        Sql("UPDATE lang SET spanish = 'Clientes' WHERE english = 'Customers'")
        Sql("UPDATE property SET property_value = 'spanish' WHERE property_name = 'language'")
        Sql("UPDATE property SET property_value = '3' WHERE property_name = 'automatic_search_on'")
        Dim form As Form1 = Start()
        Assert.True(form.Visible)
        Assert.Empty(Messages)
        Assert.Equal("Clientes", form.lbl_customers.Text)
        Assert.Equal("{0:0.00}", form.property_get("currency_format", 1))
        Assert.Equal(3, form.automatic_search_on)

        form.find_customer.Text = "Rose Ann"
        form.new_customer_button.PerformClick()
        form.customer_save_button.PerformClick()
        form.Close()
        form = Start()
        form.find_customer.Text = "Ro"
        Assert.Empty(form.customers_list.Items)
        form.find_customer.Text = "Ros"
        Assert.Equal("Rose", form.customers_list.Items(0).Text)
        Assert.Equal("Ann", form.customers_list.Items(0).SubItems(1).Text)
    End Sub
End Class
