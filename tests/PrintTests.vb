Imports System.IO

Public Class PrintTests
    Inherits Shop

    ''' <summary>
    ''' Every print checked here writes this one file name by default, so each read sees the latest
    ''' print.
    ''' </summary>
    Private Shared Function Printout(Optional ByVal name As String = "temp_main_print_out.html") As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function

    Private Function WithOrder() As Form1
        Sql("INSERT INTO cus (clast, cfirst, caddress) VALUES ('Smith', 'John', '1 Elm St')")
        Sql("INSERT INTO orders (cid, odate, oddate, oname, oproduct, ototal, omessage, opaid, opickup) VALUES (1, '2026-01-01 00:00:00', '2026-01-02 00:00:00', 'Mary', 'Roses', '25.00', 'With love', 'False', 'False')")
        Dim form As Form1 = Start()
        form.find_customer.Text = "Smith"
        Return form
    End Function

    <Fact>
    Public Sub Print_saves_a_new_customer_first_then_previews_the_work_order()
        Dim form As Form1 = Start()
        form.find_customer.Text = "Lee Amy"
        form.new_customer_button.PerformClick()
        form.order_name.Text = "Tulips for Amy"
        ' Printing with an unsaved new customer first saves the customer and the order, so the
        ' work order carries number 1. It then opens explorer_form to show the file.
        form.order_print.PerformClick()
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM orders WHERE oname = 'Tulips for Amy'"))
        Dim html As String = Printout()
        Assert.Contains("<h2>Flower Shop</h2>", html)
        Assert.Contains("Work Order 1</h3>", html)
        Assert.Contains("Lee Amy", html)
        Assert.Contains("Tulips for Amy", html)
        Assert.NotNull(Opened(Of explorer_form)())

        form.order_name.Text = "Lilies"
        ' Printing the now-saved order again picks up the edited name but adds no order row.
        form.menu_print_work_order.PerformClick()
        Assert.Contains("Lilies", Printout())
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM orders"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Message_card_prints_the_message()
        Dim form As Form1 = WithOrder()
        ' The card holds both the order's message and the recipient name.
        form.menu_print_message_card.PerformClick()
        Assert.Contains("<p>With love</p>", Printout())
        Assert.Contains("<p>Mary</p>", Printout())
    End Sub

    <Fact>
    Public Sub Invoice_prints_the_order_and_raises_the_invoice_number()
        Dim form As Form1 = WithOrder()
        Dim template As Integer = Enumerable.Range(0, 500).First(Function(i) form.properties(i, 0) = "main_invoice_template")
        Dim name As String = form.properties(template, 1)
        ' Points main_invoice_template at a file that does not exist. The print fails with one
        ' message, no preview opens and the invoice number stays at 1.
        form.properties(template, 1) = "missing.html"
        form.menu_print_invoice.PerformClick()
        Assert.Equal({"error in menu_print_main_invoice"}, Messages)
        Assert.Null(Opened(Of explorer_form)())
        Assert.Equal("1", form.property_get("current_invoice_number", 1))

        Messages.Clear()
        form.properties(template, 1) = name
        ' With the template restored, the invoice is printed as number 1. The number is then
        ' raised to 2 both in the property table and in the form's copy.
        form.menu_print_invoice.PerformClick()
        Dim html As String = Printout()
        Assert.Contains("Invoice 1</h3>", html)
        Assert.Contains("Smith John", html)
        Assert.Contains("<td>Roses</td>", html)
        Assert.Equal("2", Sql("SELECT property_value FROM property WHERE property_name = 'current_invoice_number'"))
        Assert.Equal("2", form.property_get("current_invoice_number", 1))
        Assert.Empty(Messages)
    End Sub
End Class
