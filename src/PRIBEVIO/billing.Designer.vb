Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class billing
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.paidchk = New System.Windows.Forms.CheckBox
        Me.unpaidchk = New System.Windows.Forms.CheckBox
        Me.badchk = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.find_btn = New System.Windows.Forms.Button
        Me.date_from = New System.Windows.Forms.DateTimePicker
        Me.date_to = New System.Windows.Forms.DateTimePicker
        Me.pay_by = New System.Windows.Forms.DateTimePicker
        Me.info_grid = New System.Windows.Forms.DataGridView
        Me.orders_grid = New System.Windows.Forms.DataGridView
        Me.total_all = New System.Windows.Forms.TextBox
        Me.total_orders = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.print_one = New System.Windows.Forms.Button
        Me.paid_btn = New System.Windows.Forms.Button
        Me.invoice_number = New System.Windows.Forms.TextBox
        Me.paid_one_order_btn = New System.Windows.Forms.Button
        Me.paid_all_orders_btn = New System.Windows.Forms.Button
        Me.labelinvoice = New System.Windows.Forms.Label
        Me.bad_selected_button = New System.Windows.Forms.Button
        CType(Me.info_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.orders_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date From:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Date To:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Pay By:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Customers:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 386)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Orders:"
        '
        'paidchk
        '
        Me.paidchk.AutoSize = True
        Me.paidchk.Location = New System.Drawing.Point(312, 26)
        Me.paidchk.Name = "paidchk"
        Me.paidchk.Size = New System.Drawing.Size(77, 17)
        Me.paidchk.TabIndex = 8
        Me.paidchk.Text = "Paid Orders"
        '
        'unpaidchk
        '
        Me.unpaidchk.AutoSize = True
        Me.unpaidchk.Checked = True
        Me.unpaidchk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.unpaidchk.Location = New System.Drawing.Point(312, 49)
        Me.unpaidchk.Name = "unpaidchk"
        Me.unpaidchk.Size = New System.Drawing.Size(90, 17)
        Me.unpaidchk.TabIndex = 9
        Me.unpaidchk.Text = "Unpaid Orders"
        '
        'badchk
        '
        Me.badchk.AutoSize = True
        Me.badchk.Location = New System.Drawing.Point(312, 71)
        Me.badchk.Name = "badchk"
        Me.badchk.Size = New System.Drawing.Size(101, 17)
        Me.badchk.TabIndex = 10
        Me.badchk.Text = "Bad Debt Orders"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(311, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Show:"
        '
        'find_btn
        '
        Me.find_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.find_btn.Location = New System.Drawing.Point(191, 4)
        Me.find_btn.Name = "find_btn"
        Me.find_btn.Size = New System.Drawing.Size(86, 24)
        Me.find_btn.TabIndex = 12
        Me.find_btn.Text = "Find Orders"
        '
        'date_from
        '
        Me.date_from.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date_from.Location = New System.Drawing.Point(90, 5)
        Me.date_from.Name = "date_from"
        Me.date_from.Size = New System.Drawing.Size(95, 20)
        Me.date_from.TabIndex = 13
        '
        'date_to
        '
        Me.date_to.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date_to.Location = New System.Drawing.Point(90, 28)
        Me.date_to.Name = "date_to"
        Me.date_to.Size = New System.Drawing.Size(95, 20)
        Me.date_to.TabIndex = 14
        '
        'pay_by
        '
        Me.pay_by.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.pay_by.Location = New System.Drawing.Point(90, 50)
        Me.pay_by.Name = "pay_by"
        Me.pay_by.Size = New System.Drawing.Size(95, 20)
        Me.pay_by.TabIndex = 15
        '
        'info_grid
        '
        Me.info_grid.Location = New System.Drawing.Point(5, 103)
        Me.info_grid.Name = "info_grid"
        Me.info_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.info_grid.Size = New System.Drawing.Size(733, 270)
        Me.info_grid.TabIndex = 16
        Me.info_grid.Text = "DataGridView1"
        '
        'orders_grid
        '
        Me.orders_grid.Location = New System.Drawing.Point(5, 402)
        Me.orders_grid.Name = "orders_grid"
        Me.orders_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.orders_grid.Size = New System.Drawing.Size(733, 148)
        Me.orders_grid.TabIndex = 17
        Me.orders_grid.Text = "DataGridView1"
        '
        'total_all
        '
        Me.total_all.Location = New System.Drawing.Point(637, 76)
        Me.total_all.Name = "total_all"
        Me.total_all.Size = New System.Drawing.Size(101, 20)
        Me.total_all.TabIndex = 19
        '
        'total_orders
        '
        Me.total_orders.Location = New System.Drawing.Point(637, 379)
        Me.total_orders.Name = "total_orders"
        Me.total_orders.Size = New System.Drawing.Size(101, 20)
        Me.total_orders.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(502, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Total for the period:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(502, 382)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Total for the customer:"
        '
        'print_one
        '
        Me.print_one.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print_one.Location = New System.Drawing.Point(191, 28)
        Me.print_one.Name = "print_one"
        Me.print_one.Size = New System.Drawing.Size(86, 24)
        Me.print_one.TabIndex = 25
        Me.print_one.Text = "Print"
        '
        'paid_btn
        '
        Me.paid_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paid_btn.Location = New System.Drawing.Point(454, 45)
        Me.paid_btn.Name = "paid_btn"
        Me.paid_btn.Size = New System.Drawing.Size(80, 21)
        Me.paid_btn.TabIndex = 27
        Me.paid_btn.Text = "Paid"
        '
        'invoice_number
        '
        Me.invoice_number.Location = New System.Drawing.Point(456, 23)
        Me.invoice_number.Name = "invoice_number"
        Me.invoice_number.Size = New System.Drawing.Size(78, 20)
        Me.invoice_number.TabIndex = 28
        '
        'paid_one_order_btn
        '
        Me.paid_one_order_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paid_one_order_btn.Location = New System.Drawing.Point(88, 377)
        Me.paid_one_order_btn.Name = "paid_one_order_btn"
        Me.paid_one_order_btn.Size = New System.Drawing.Size(97, 23)
        Me.paid_one_order_btn.TabIndex = 29
        Me.paid_one_order_btn.Text = "Paid Selected"
        '
        'paid_all_orders_btn
        '
        Me.paid_all_orders_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paid_all_orders_btn.Location = New System.Drawing.Point(191, 376)
        Me.paid_all_orders_btn.Name = "paid_all_orders_btn"
        Me.paid_all_orders_btn.Size = New System.Drawing.Size(80, 23)
        Me.paid_all_orders_btn.TabIndex = 30
        Me.paid_all_orders_btn.Text = "Paid All "
        '
        'labelinvoice
        '
        Me.labelinvoice.AutoSize = True
        Me.labelinvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelinvoice.Location = New System.Drawing.Point(455, 9)
        Me.labelinvoice.Name = "labelinvoice"
        Me.labelinvoice.Size = New System.Drawing.Size(57, 13)
        Me.labelinvoice.TabIndex = 31
        Me.labelinvoice.Text = "Invoice #"
        '
        'bad_selected_button
        '
        Me.bad_selected_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bad_selected_button.Location = New System.Drawing.Point(357, 376)
        Me.bad_selected_button.Name = "bad_selected_button"
        Me.bad_selected_button.Size = New System.Drawing.Size(104, 23)
        Me.bad_selected_button.TabIndex = 32
        Me.bad_selected_button.Text = "Bad Selected"
        '
        'billing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 562)
        Me.Controls.Add(Me.bad_selected_button)
        Me.Controls.Add(Me.labelinvoice)
        Me.Controls.Add(Me.paid_all_orders_btn)
        Me.Controls.Add(Me.paid_one_order_btn)
        Me.Controls.Add(Me.invoice_number)
        Me.Controls.Add(Me.paid_btn)
        Me.Controls.Add(Me.print_one)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.total_orders)
        Me.Controls.Add(Me.total_all)
        Me.Controls.Add(Me.orders_grid)
        Me.Controls.Add(Me.info_grid)
        Me.Controls.Add(Me.pay_by)
        Me.Controls.Add(Me.date_to)
        Me.Controls.Add(Me.date_from)
        Me.Controls.Add(Me.find_btn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.badchk)
        Me.Controls.Add(Me.unpaidchk)
        Me.Controls.Add(Me.paidchk)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "billing"
        Me.Text = "Billing"
        CType(Me.info_grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.orders_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents paidchk As System.Windows.Forms.CheckBox
    Friend WithEvents unpaidchk As System.Windows.Forms.CheckBox
    Friend WithEvents badchk As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents find_btn As System.Windows.Forms.Button
    Friend WithEvents date_from As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_to As System.Windows.Forms.DateTimePicker
    Friend WithEvents pay_by As System.Windows.Forms.DateTimePicker
    Friend WithEvents info_grid As System.Windows.Forms.DataGridView
    Friend WithEvents orders_grid As System.Windows.Forms.DataGridView
    Friend WithEvents total_all As System.Windows.Forms.TextBox
    Friend WithEvents total_orders As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents print_one As System.Windows.Forms.Button
    Friend WithEvents paid_btn As System.Windows.Forms.Button
    Friend WithEvents invoice_number As System.Windows.Forms.TextBox
    Friend WithEvents paid_one_order_btn As System.Windows.Forms.Button
    Friend WithEvents paid_all_orders_btn As System.Windows.Forms.Button
    Friend WithEvents labelinvoice As System.Windows.Forms.Label
    Friend WithEvents bad_selected_button As System.Windows.Forms.Button
End Class
End Namespace
