Imports System.IO

''' <summary>
''' Each test builds the March period through Report, then drives the billing form's boxes and
''' buttons and checks grids, totals and stored rows.
''' </summary>
Public Class BillingTests
    Inherits Shop

    ' Smith's orders: 1 on the first day of the period, 2 on its last day, 3 the day after it,
    ' 4 on the last day and bad; Jones has one paid order in the period, Brown one before it.
    Private Function Report() As billing
        Sql("INSERT INTO cus (clast, cfirst) VALUES ('Smith', 'John'), ('Jones', 'Ann'), ('Brown', 'Bob')")
        Sql("INSERT INTO orders (cid, odate, oname, ototal, opaid) VALUES " &
            "(1, '2026-03-01 00:00:00', 'a', '10.00', 'False'), (1, '2026-03-31 00:00:00', 'b', '20.50', 'False'), " &
            "(1, '2026-04-01 00:00:00', 'c', '40.00', 'False'), (1, '2026-03-31 00:00:00', 'd', '80.00', 'bad'), " &
            "(2, '2026-03-10 00:00:00', 'e', '5.00', 'True'), (3, '2026-02-28 00:00:00', 'f', '7.00', 'False')")
        ' Gives every order an oddate equal to its odate; the print test clears one of them to
        ' check the empty cell.
        Sql("UPDATE orders SET oddate = odate")
        Dim form As Form1 = Start()
        form.menu_report_invoice.PerformClick()
        Dim billing As billing = Opened(Of billing)()
        billing.date_from.Value = New Date(2026, 3, 1)
        billing.date_to.Value = New Date(2026, 3, 31)
        Return billing
    End Function

    ''' <summary>
    ''' Skips the grid's new-row placeholder and returns each cell as text.
    ''' </summary>
    Private Shared Function Column(ByVal grid As DataGridView, ByVal name As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Sets all three status boxes before each search, so no filter from an earlier search carries
    ''' over.
    ''' </summary>
    Private Shared Sub Find(ByVal billing As billing, ByVal paid As Boolean, ByVal unpaid As Boolean, ByVal bad As Boolean)
        billing.paidchk.Checked = paid
        billing.unpaidchk.Checked = unpaid
        billing.badchk.Checked = bad
        billing.find_btn.PerformClick()
    End Sub

    <Fact>
    Public Sub Find_orders_lists_the_customers_of_the_period_and_its_total()
        Dim billing As billing = Report()
        ' With only unpaid, Smith's a and b fall in the period (c is a day late, d is bad), giving
        ' 10.00 + 20.50 = 30.50.
        Find(billing, False, True, False)
        Assert.Equal({"Smith"}, Column(billing.info_grid, "clast"))
        Assert.Equal("30.50", billing.total_all.Text)
        ' All boxes add Smith's d and Jones's e: 30.50 + 80.00 + 5.00 = 115.50; Brown's order is
        ' before the period.
        Find(billing, True, True, True)
        Assert.Equal({"Smith", "Jones"}, Column(billing.info_grid, "clast"))
        Assert.Equal("115.50", billing.total_all.Text)
        ' With no box checked the total matches the all-boxes search.
        Find(billing, False, False, False)
        Assert.Equal("115.50", billing.total_all.Text)
        Find(billing, True, False, False)
        Assert.Equal({"Jones"}, Column(billing.info_grid, "clast"))
        Assert.Equal("5.00", billing.total_all.Text)

        ' On a day-first machine the chosen dates still mean the same days.
        billing.date_to.Value = New Date(2026, 3, 10)
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' With both boxes clear, March 1 to 10 holds Smith's a and Jones's e, read under a
        ' day-first culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Find(billing, False, False, False)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal({"Smith", "Jones"}, Column(billing.info_grid, "clast"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Selecting_a_customer_lists_its_orders_under_the_filters()
        Dim billing As billing = Report()
        ' Unpaid and bad give Smith's a, b and d: 10.00 + 20.50 + 80.00 = 110.50.
        Find(billing, False, True, True)
        Assert.Equal({"a", "b", "d"}, Column(billing.orders_grid, "oname"))
        Assert.Equal("110.50", billing.total_orders.Text)
        Find(billing, True, False, False)
        ' Under paid only, Jones is the first row, and selecting it lists just e.
        billing.info_grid.Rows(0).Selected = True
        Assert.Equal({"e"}, Column(billing.orders_grid, "oname"))
        Assert.Equal("5.00", billing.total_orders.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Print_writes_the_numbered_invoice_and_stamps_its_orders()
        Dim billing As billing = Report()
        Sql("UPDATE orders SET oddate = NULL WHERE oid = 2")
        ' Only Smith's unpaid a and b are invoiced, so the invoice takes number 1, two orders are
        ' stamped with it and the stored counter moves to 2.
        Find(billing, False, True, False)
        billing.print_one.PerformClick()
        Dim html As String = File.ReadAllText(Path.Combine(Folder, "invoice1.html"))
        Assert.Contains("Invoice 1</h3>", html)
        Assert.Contains("Smith John", html)
        Assert.Contains("<td>1</td><td>03/01/2026</td><td>a</td>", html)
        Assert.Contains("<td>b</td><td></td><td>20.50</td>", html)
        Assert.Contains("Total 30.50", html)
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM orders WHERE invoice = '1'"))
        Assert.Equal("2", Sql("SELECT property_value FROM property WHERE property_name = 'current_invoice_number'"))
        Assert.NotNull(Opened(Of explorer_form)())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Paid_and_bad_marks_show_on_the_next_find()
        Dim billing As billing = Report()
        ' Order a carries invoice 7, so paying invoice 7 makes a paid and Smith shows under paid.
        Sql("UPDATE orders SET invoice = '7' WHERE oid = 1")
        billing.invoice_number.Text = "7"
        billing.paid_btn.PerformClick()
        Find(billing, True, False, False)
        Assert.Equal({"Smith", "Jones"}, Column(billing.info_grid, "clast"))
        Assert.Equal({"a"}, Column(billing.orders_grid, "oname"))

        Find(billing, False, True, False)
        ' a is now paid, so the first unpaid row is b, which becomes bad.
        billing.orders_grid.Rows(0).Selected = True
        billing.bad_selected_button.PerformClick()
        Find(billing, False, False, True)
        Assert.Equal({"b", "d"}, Column(billing.orders_grid, "oname"))

        billing.orders_grid.ClearSelection()
        ' The first bad row is b, so paying it leaves a and b paid.
        billing.orders_grid.Rows(0).Selected = True
        billing.paid_one_order_btn.PerformClick()
        Find(billing, True, False, False)
        Assert.Equal({"a", "b"}, Column(billing.orders_grid, "oname"))

        Find(billing, False, False, True)
        ' Only d is still bad; once it is paid, Smith's remaining unpaid order c lies outside the
        ' period, so nobody is found.
        billing.paid_all_orders_btn.PerformClick()
        Find(billing, False, True, True)
        Assert.Empty(Column(billing.info_grid, "clast"))
        Assert.Empty(Messages)
    End Sub
End Class
