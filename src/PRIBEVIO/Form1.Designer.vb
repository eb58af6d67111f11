Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.find_customer = New System.Windows.Forms.TextBox
        Me.find_orders_txt = New System.Windows.Forms.TextBox
        Me.btn_orders_find = New System.Windows.Forms.Button
        Me.lbl_customers = New System.Windows.Forms.Label
        Me.lbl_orders = New System.Windows.Forms.Label
        Me.customers_list = New System.Windows.Forms.ListView
        Me.orders_list = New System.Windows.Forms.ListView
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.menu_file = New System.Windows.Forms.MenuItem
        Me.menu_file_open = New System.Windows.Forms.MenuItem
        Me.menu_file_exit = New System.Windows.Forms.MenuItem
        Me.menu_customer = New System.Windows.Forms.MenuItem
        Me.menu_customer_new = New System.Windows.Forms.MenuItem
        Me.menu_customer_save = New System.Windows.Forms.MenuItem
        Me.menu_customer_update = New System.Windows.Forms.MenuItem
        Me.menu_customer_delete = New System.Windows.Forms.MenuItem
        Me.menu_order = New System.Windows.Forms.MenuItem
        Me.order_new = New System.Windows.Forms.MenuItem
        Me.menu_order_save = New System.Windows.Forms.MenuItem
        Me.menu_order_update = New System.Windows.Forms.MenuItem
        Me.menu_order_delete = New System.Windows.Forms.MenuItem
        Me.menu_print = New System.Windows.Forms.MenuItem
        Me.menu_print_work_order = New System.Windows.Forms.MenuItem
        Me.menu_print_invoice = New System.Windows.Forms.MenuItem
        Me.menu_print_message_card = New System.Windows.Forms.MenuItem
        Me.menu_report = New System.Windows.Forms.MenuItem
        Me.menu_report_customer = New System.Windows.Forms.MenuItem
        Me.menu_report_invoice = New System.Windows.Forms.MenuItem
        Me.menu_report_monthly = New System.Windows.Forms.MenuItem
        Me.menu_report_yearly = New System.Windows.Forms.MenuItem
        Me.menu_setup = New System.Windows.Forms.MenuItem
        Me.menu_setup_store = New System.Windows.Forms.MenuItem
        Me.menu_setup_database = New System.Windows.Forms.MenuItem
        Me.menu_setup_properties = New System.Windows.Forms.MenuItem
        Me.menu_setup_language = New System.Windows.Forms.MenuItem
        Me.menu_setup_products = New System.Windows.Forms.MenuItem
        Me.menu_setup_messages = New System.Windows.Forms.MenuItem
        Me.menu_setup_instructions = New System.Windows.Forms.MenuItem
        Me.menu_setup_templates = New System.Windows.Forms.MenuItem
        Me.menu_setup_deliveries = New System.Windows.Forms.MenuItem
        Me.tax_menu = New System.Windows.Forms.MenuItem
        Me.menu_setup_discounts = New System.Windows.Forms.MenuItem
        Me.menu_about = New System.Windows.Forms.MenuItem
        Me.menu_about_software = New System.Windows.Forms.MenuItem
        Me.menu_about_company = New System.Windows.Forms.MenuItem
        Me.menu_about_code = New System.Windows.Forms.MenuItem
        Me.new_customer_button = New System.Windows.Forms.Button
        Me.customer_save_button = New System.Windows.Forms.Button
        Me.order_new_button = New System.Windows.Forms.Button
        Me.order_save_button = New System.Windows.Forms.Button
        Me.customer_last = New System.Windows.Forms.TextBox
        Me.customer_first = New System.Windows.Forms.TextBox
        Me.lbl_customer_last = New System.Windows.Forms.Label
        Me.lbl_customer_first = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.customer_company = New System.Windows.Forms.TextBox
        Me.lbl_customer_address = New System.Windows.Forms.Label
        Me.customer_address = New System.Windows.Forms.TextBox
        Me.lbl_customer_city = New System.Windows.Forms.Label
        Me.customer_city = New System.Windows.Forms.TextBox
        Me.lbl_customer_state = New System.Windows.Forms.Label
        Me.customer_state = New System.Windows.Forms.TextBox
        Me.lbl_customer_zip = New System.Windows.Forms.Label
        Me.customer_zip = New System.Windows.Forms.TextBox
        Me.lbl_customer_phones = New System.Windows.Forms.Label
        Me.customer_phone_1 = New System.Windows.Forms.TextBox
        Me.customer_phone_2 = New System.Windows.Forms.TextBox
        Me.customer_phone_3 = New System.Windows.Forms.TextBox
        Me.customer_info = New System.Windows.Forms.TextBox
        Me.lbl_info_1 = New System.Windows.Forms.Label
        Me.lbl_customer_email = New System.Windows.Forms.Label
        Me.customer_email = New System.Windows.Forms.TextBox
        Me.lbl_customer_www = New System.Windows.Forms.Label
        Me.customer_www = New System.Windows.Forms.TextBox
        Me.lbl_card_type = New System.Windows.Forms.Label
        Me.customer_card_type_1 = New System.Windows.Forms.TextBox
        Me.customer_card_number_1 = New System.Windows.Forms.TextBox
        Me.customer_card_type_2 = New System.Windows.Forms.TextBox
        Me.customer_card_number_2 = New System.Windows.Forms.TextBox
        Me.lbl_customer_card_number = New System.Windows.Forms.Label
        Me.lbl_customer_card_expire = New System.Windows.Forms.Label
        Me.customer_card_expire_1 = New System.Windows.Forms.DateTimePicker
        Me.customer_card_expire_2 = New System.Windows.Forms.DateTimePicker
        Me.lbl_customer_type = New System.Windows.Forms.Label
        Me.customer_type = New System.Windows.Forms.TextBox
        Me.lbl_customer_memo = New System.Windows.Forms.Label
        Me.customer_memo = New System.Windows.Forms.TextBox
        Me.status_bar = New System.Windows.Forms.StatusBar
        Me.lbl_order_delivery = New System.Windows.Forms.Label
        Me.order_delivery_date = New System.Windows.Forms.DateTimePicker
        Me.lbl_order_order = New System.Windows.Forms.Label
        Me.order_order_date = New System.Windows.Forms.DateTimePicker
        Me.order_pickup = New System.Windows.Forms.CheckBox
        Me.order_paid = New System.Windows.Forms.CheckBox
        Me.order_name = New System.Windows.Forms.TextBox
        Me.order_company = New System.Windows.Forms.TextBox
        Me.order_address = New System.Windows.Forms.TextBox
        Me.order_city = New System.Windows.Forms.TextBox
        Me.order_state = New System.Windows.Forms.TextBox
        Me.order_zip = New System.Windows.Forms.TextBox
        Me.order_phone_1 = New System.Windows.Forms.TextBox
        Me.order_phone_2 = New System.Windows.Forms.TextBox
        Me.order_phone_3 = New System.Windows.Forms.TextBox
        Me.order_product = New System.Windows.Forms.TextBox
        Me.order_price = New System.Windows.Forms.TextBox
        Me.order_delivery_amount = New System.Windows.Forms.TextBox
        Me.order_tax = New System.Windows.Forms.TextBox
        Me.order_total = New System.Windows.Forms.TextBox
        Me.order_message = New System.Windows.Forms.TextBox
        Me.order_instructions = New System.Windows.Forms.TextBox
        Me.lbl_order_price = New System.Windows.Forms.Label
        Me.lbl_order_delivery_amount = New System.Windows.Forms.Label
        Me.lbl_order_tax = New System.Windows.Forms.Label
        Me.lbl_order_total = New System.Windows.Forms.Label
        Me.lbl_order_name = New System.Windows.Forms.Label
        Me.lbl_order_company = New System.Windows.Forms.Label
        Me.lbl_order_address = New System.Windows.Forms.Label
        Me.lbl_order_city = New System.Windows.Forms.Label
        Me.lbl_order_state = New System.Windows.Forms.Label
        Me.lbl_order_zip = New System.Windows.Forms.Label
        Me.lbl_order_phones = New System.Windows.Forms.Label
        Me.lbl_order_products = New System.Windows.Forms.Label
        Me.lbl_order_message = New System.Windows.Forms.Label
        Me.lbl_order_instructions = New System.Windows.Forms.Label
        Me.order_products_code = New System.Windows.Forms.TextBox
        Me.orders_message_code = New System.Windows.Forms.TextBox
        Me.order_code_instructions = New System.Windows.Forms.TextBox
        Me.order_duplicate = New System.Windows.Forms.Button
        Me.order_print = New System.Windows.Forms.Button
        Me.product_lookup_btn = New System.Windows.Forms.Button
        Me.message_lookup_btn = New System.Windows.Forms.Button
        Me.instruction_lookup_btn = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.order_discount = New System.Windows.Forms.TextBox
        Me.paste_above = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'find_customer
        '
        Me.find_customer.HideSelection = False
        Me.find_customer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.find_customer.Location = New System.Drawing.Point(8, 32)
        Me.find_customer.Name = "find_customer"
        Me.find_customer.Size = New System.Drawing.Size(216, 20)
        Me.find_customer.TabIndex = 0
        '
        'find_orders_txt
        '
        Me.find_orders_txt.Location = New System.Drawing.Point(8, 504)
        Me.find_orders_txt.Name = "find_orders_txt"
        Me.find_orders_txt.Size = New System.Drawing.Size(136, 20)
        Me.find_orders_txt.TabIndex = 301
        '
        'btn_orders_find
        '
        Me.btn_orders_find.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_orders_find.Location = New System.Drawing.Point(152, 504)
        Me.btn_orders_find.Name = "btn_orders_find"
        Me.btn_orders_find.Size = New System.Drawing.Size(72, 24)
        Me.btn_orders_find.TabIndex = 302
        Me.btn_orders_find.Text = "Find"
        '
        'lbl_customers
        '
        Me.lbl_customers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customers.Location = New System.Drawing.Point(8, 16)
        Me.lbl_customers.Name = "lbl_customers"
        Me.lbl_customers.Size = New System.Drawing.Size(80, 16)
        Me.lbl_customers.TabIndex = 8
        Me.lbl_customers.Text = "Customers"
        '
        'lbl_orders
        '
        Me.lbl_orders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_orders.Location = New System.Drawing.Point(8, 248)
        Me.lbl_orders.Name = "lbl_orders"
        Me.lbl_orders.Size = New System.Drawing.Size(72, 16)
        Me.lbl_orders.TabIndex = 9
        Me.lbl_orders.Text = "Orders"
        '
        'customers_list
        '
        Me.customers_list.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.customers_list.FullRowSelect = True
        Me.customers_list.HideSelection = False
        Me.customers_list.Location = New System.Drawing.Point(8, 56)
        Me.customers_list.MultiSelect = False
        Me.customers_list.Name = "customers_list"
        Me.customers_list.Size = New System.Drawing.Size(216, 176)
        Me.customers_list.TabIndex = 201
        Me.customers_list.View = System.Windows.Forms.View.Details
        '
        'orders_list
        '
        Me.orders_list.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.orders_list.FullRowSelect = True
        Me.orders_list.HideSelection = False
        Me.orders_list.Location = New System.Drawing.Point(8, 264)
        Me.orders_list.MultiSelect = False
        Me.orders_list.Name = "orders_list"
        Me.orders_list.Size = New System.Drawing.Size(216, 232)
        Me.orders_list.TabIndex = 202
        Me.orders_list.View = System.Windows.Forms.View.Details
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_file, Me.menu_customer, Me.menu_order, Me.menu_print, Me.menu_report, Me.menu_setup, Me.menu_about})
        '
        'menu_file
        '
        Me.menu_file.Index = 0
        Me.menu_file.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_file_open, Me.menu_file_exit})
        Me.menu_file.Text = "File"
        '
        'menu_file_open
        '
        Me.menu_file_open.Index = 0
        Me.menu_file_open.Text = "Open"
        '
        'menu_file_exit
        '
        Me.menu_file_exit.Index = 1
        Me.menu_file_exit.Text = "Exit"
        '
        'menu_customer
        '
        Me.menu_customer.Index = 1
        Me.menu_customer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_customer_new, Me.menu_customer_save, Me.menu_customer_update, Me.menu_customer_delete})
        Me.menu_customer.Text = "Customer"
        '
        'menu_customer_new
        '
        Me.menu_customer_new.Index = 0
        Me.menu_customer_new.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.menu_customer_new.Text = "New"
        '
        'menu_customer_save
        '
        Me.menu_customer_save.Index = 1
        Me.menu_customer_save.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.menu_customer_save.Text = "Save"
        '
        'menu_customer_update
        '
        Me.menu_customer_update.Index = 2
        Me.menu_customer_update.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftU
        Me.menu_customer_update.Text = "Update"
        '
        'menu_customer_delete
        '
        Me.menu_customer_delete.Index = 3
        Me.menu_customer_delete.Text = "Delete"
        '
        'menu_order
        '
        Me.menu_order.Index = 2
        Me.menu_order.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.order_new, Me.menu_order_save, Me.menu_order_update, Me.menu_order_delete})
        Me.menu_order.Text = "Order"
        '
        'order_new
        '
        Me.order_new.Index = 0
        Me.order_new.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.order_new.Text = "New"
        '
        'menu_order_save
        '
        Me.menu_order_save.Index = 1
        Me.menu_order_save.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.menu_order_save.Text = "Save"
        '
        'menu_order_update
        '
        Me.menu_order_update.Index = 2
        Me.menu_order_update.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.menu_order_update.Text = "Update"
        '
        'menu_order_delete
        '
        Me.menu_order_delete.Index = 3
        Me.menu_order_delete.Text = "Delete"
        '
        'menu_print
        '
        Me.menu_print.Index = 3
        Me.menu_print.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_print_work_order, Me.menu_print_invoice, Me.menu_print_message_card})
        Me.menu_print.Text = "Print"
        '
        'menu_print_work_order
        '
        Me.menu_print_work_order.Index = 0
        Me.menu_print_work_order.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.menu_print_work_order.Text = "Work Order"
        '
        'menu_print_invoice
        '
        Me.menu_print_invoice.Index = 1
        Me.menu_print_invoice.Text = "Invoice"
        '
        'menu_print_message_card
        '
        Me.menu_print_message_card.Index = 2
        Me.menu_print_message_card.Text = "Message Card"
        '
        'menu_report
        '
        Me.menu_report.Index = 4
        Me.menu_report.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_report_customer, Me.menu_report_invoice, Me.menu_report_monthly, Me.menu_report_yearly})
        Me.menu_report.Text = "Report"
        '
        'menu_report_customer
        '
        Me.menu_report_customer.Index = 0
        Me.menu_report_customer.Text = "Customer"
        '
        'menu_report_invoice
        '
        Me.menu_report_invoice.Index = 1
        Me.menu_report_invoice.Text = "Invoice"
        '
        'menu_report_monthly
        '
        Me.menu_report_monthly.Index = 2
        Me.menu_report_monthly.Text = "Monthly Sales"
        '
        'menu_report_yearly
        '
        Me.menu_report_yearly.Index = 3
        Me.menu_report_yearly.Text = "Yearly Sales"
        '
        'menu_setup
        '
        Me.menu_setup.Index = 5
        Me.menu_setup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_setup_store, Me.menu_setup_database, Me.menu_setup_properties, Me.menu_setup_language, Me.menu_setup_products, Me.menu_setup_messages, Me.menu_setup_instructions, Me.menu_setup_templates, Me.menu_setup_deliveries, Me.tax_menu, Me.menu_setup_discounts})
        Me.menu_setup.Text = "Setup"
        '
        'menu_setup_store
        '
        Me.menu_setup_store.Index = 0
        Me.menu_setup_store.Text = "Store"
        '
        'menu_setup_database
        '
        Me.menu_setup_database.Index = 1
        Me.menu_setup_database.Text = "Database"
        '
        'menu_setup_properties
        '
        Me.menu_setup_properties.Index = 2
        Me.menu_setup_properties.Text = "Properties"
        '
        'menu_setup_language
        '
        Me.menu_setup_language.Index = 3
        Me.menu_setup_language.Text = "Language"
        '
        'menu_setup_products
        '
        Me.menu_setup_products.Index = 4
        Me.menu_setup_products.Text = "Products"
        '
        'menu_setup_messages
        '
        Me.menu_setup_messages.Index = 5
        Me.menu_setup_messages.Text = "Messages"
        '
        'menu_setup_instructions
        '
        Me.menu_setup_instructions.Index = 6
        Me.menu_setup_instructions.Text = "Instructions"
        '
        'menu_setup_templates
        '
        Me.menu_setup_templates.Index = 7
        Me.menu_setup_templates.Text = "Templates"
        '
        'menu_setup_deliveries
        '
        Me.menu_setup_deliveries.Index = 8
        Me.menu_setup_deliveries.Text = "Deliveries"
        '
        'tax_menu
        '
        Me.tax_menu.Index = 9
        Me.tax_menu.Text = "Tax"
        '
        'menu_setup_discounts
        '
        Me.menu_setup_discounts.Index = 10
        Me.menu_setup_discounts.Text = "Discounts"
        '
        'menu_about
        '
        Me.menu_about.Index = 6
        Me.menu_about.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menu_about_software, Me.menu_about_company, Me.menu_about_code})
        Me.menu_about.Text = "About"
        '
        'menu_about_software
        '
        Me.menu_about_software.Index = 0
        Me.menu_about_software.Text = "Software"
        '
        'menu_about_company
        '
        Me.menu_about_company.Index = 1
        Me.menu_about_company.Text = "Company"
        '
        'menu_about_code
        '
        Me.menu_about_code.Index = 2
        Me.menu_about_code.Text = "Enter Code"
        '
        'new_customer_button
        '
        Me.new_customer_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_customer_button.Location = New System.Drawing.Point(80, 8)
        Me.new_customer_button.Name = "new_customer_button"
        Me.new_customer_button.Size = New System.Drawing.Size(72, 24)
        Me.new_customer_button.TabIndex = 1
        Me.new_customer_button.Text = "New"
        '
        'customer_save_button
        '
        Me.customer_save_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.customer_save_button.Location = New System.Drawing.Point(152, 8)
        Me.customer_save_button.Name = "customer_save_button"
        Me.customer_save_button.Size = New System.Drawing.Size(72, 24)
        Me.customer_save_button.TabIndex = 101
        Me.customer_save_button.Text = "Save"
        '
        'order_new_button
        '
        Me.order_new_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_new_button.Location = New System.Drawing.Point(80, 240)
        Me.order_new_button.Name = "order_new_button"
        Me.order_new_button.Size = New System.Drawing.Size(72, 24)
        Me.order_new_button.TabIndex = 102
        Me.order_new_button.Text = "New"
        '
        'order_save_button
        '
        Me.order_save_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_save_button.Location = New System.Drawing.Point(152, 240)
        Me.order_save_button.Name = "order_save_button"
        Me.order_save_button.Size = New System.Drawing.Size(72, 24)
        Me.order_save_button.TabIndex = 103
        Me.order_save_button.Text = "Save"
        '
        'customer_last
        '
        Me.customer_last.Location = New System.Drawing.Point(304, 8)
        Me.customer_last.Name = "customer_last"
        Me.customer_last.Size = New System.Drawing.Size(224, 20)
        Me.customer_last.TabIndex = 2
        '
        'customer_first
        '
        Me.customer_first.Location = New System.Drawing.Point(608, 8)
        Me.customer_first.Name = "customer_first"
        Me.customer_first.Size = New System.Drawing.Size(216, 20)
        Me.customer_first.TabIndex = 3
        '
        'lbl_customer_last
        '
        Me.lbl_customer_last.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_last.Location = New System.Drawing.Point(232, 10)
        Me.lbl_customer_last.Name = "lbl_customer_last"
        Me.lbl_customer_last.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_last.TabIndex = 17
        Me.lbl_customer_last.Text = "Last"
        '
        'lbl_customer_first
        '
        Me.lbl_customer_first.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_first.Location = New System.Drawing.Point(536, 8)
        Me.lbl_customer_first.Name = "lbl_customer_first"
        Me.lbl_customer_first.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_customer_first.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_first.TabIndex = 18
        Me.lbl_customer_first.Text = "First"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Company"
        '
        'customer_company
        '
        Me.customer_company.Location = New System.Drawing.Point(304, 32)
        Me.customer_company.Name = "customer_company"
        Me.customer_company.Size = New System.Drawing.Size(224, 20)
        Me.customer_company.TabIndex = 4
        '
        'lbl_customer_address
        '
        Me.lbl_customer_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_address.Location = New System.Drawing.Point(232, 58)
        Me.lbl_customer_address.Name = "lbl_customer_address"
        Me.lbl_customer_address.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_address.TabIndex = 21
        Me.lbl_customer_address.Text = "Address"
        '
        'customer_address
        '
        Me.customer_address.Location = New System.Drawing.Point(304, 56)
        Me.customer_address.Name = "customer_address"
        Me.customer_address.Size = New System.Drawing.Size(520, 20)
        Me.customer_address.TabIndex = 6
        '
        'lbl_customer_city
        '
        Me.lbl_customer_city.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_city.Location = New System.Drawing.Point(232, 82)
        Me.lbl_customer_city.Name = "lbl_customer_city"
        Me.lbl_customer_city.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_city.TabIndex = 23
        Me.lbl_customer_city.Text = "City"
        '
        'customer_city
        '
        Me.customer_city.Location = New System.Drawing.Point(304, 80)
        Me.customer_city.Name = "customer_city"
        Me.customer_city.Size = New System.Drawing.Size(224, 20)
        Me.customer_city.TabIndex = 7
        '
        'lbl_customer_state
        '
        Me.lbl_customer_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_state.Location = New System.Drawing.Point(536, 80)
        Me.lbl_customer_state.Name = "lbl_customer_state"
        Me.lbl_customer_state.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_customer_state.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_state.TabIndex = 25
        Me.lbl_customer_state.Text = "State"
        '
        'customer_state
        '
        Me.customer_state.Location = New System.Drawing.Point(608, 80)
        Me.customer_state.Name = "customer_state"
        Me.customer_state.Size = New System.Drawing.Size(72, 20)
        Me.customer_state.TabIndex = 8
        '
        'lbl_customer_zip
        '
        Me.lbl_customer_zip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_zip.Location = New System.Drawing.Point(688, 82)
        Me.lbl_customer_zip.Name = "lbl_customer_zip"
        Me.lbl_customer_zip.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_customer_zip.Size = New System.Drawing.Size(48, 16)
        Me.lbl_customer_zip.TabIndex = 27
        Me.lbl_customer_zip.Text = "Zip"
        '
        'customer_zip
        '
        Me.customer_zip.Location = New System.Drawing.Point(744, 80)
        Me.customer_zip.Name = "customer_zip"
        Me.customer_zip.Size = New System.Drawing.Size(80, 20)
        Me.customer_zip.TabIndex = 9
        '
        'lbl_customer_phones
        '
        Me.lbl_customer_phones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_phones.Location = New System.Drawing.Point(232, 106)
        Me.lbl_customer_phones.Name = "lbl_customer_phones"
        Me.lbl_customer_phones.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_phones.TabIndex = 29
        Me.lbl_customer_phones.Text = "Phones"
        '
        'customer_phone_1
        '
        Me.customer_phone_1.Location = New System.Drawing.Point(304, 104)
        Me.customer_phone_1.Name = "customer_phone_1"
        Me.customer_phone_1.Size = New System.Drawing.Size(184, 20)
        Me.customer_phone_1.TabIndex = 10
        '
        'customer_phone_2
        '
        Me.customer_phone_2.Location = New System.Drawing.Point(488, 104)
        Me.customer_phone_2.Name = "customer_phone_2"
        Me.customer_phone_2.Size = New System.Drawing.Size(192, 20)
        Me.customer_phone_2.TabIndex = 11
        '
        'customer_phone_3
        '
        Me.customer_phone_3.Location = New System.Drawing.Point(680, 104)
        Me.customer_phone_3.Name = "customer_phone_3"
        Me.customer_phone_3.Size = New System.Drawing.Size(144, 20)
        Me.customer_phone_3.TabIndex = 12
        '
        'customer_info
        '
        Me.customer_info.Location = New System.Drawing.Point(304, 128)
        Me.customer_info.Name = "customer_info"
        Me.customer_info.Size = New System.Drawing.Size(520, 20)
        Me.customer_info.TabIndex = 13
        '
        'lbl_info_1
        '
        Me.lbl_info_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info_1.Location = New System.Drawing.Point(232, 130)
        Me.lbl_info_1.Name = "lbl_info_1"
        Me.lbl_info_1.Size = New System.Drawing.Size(64, 16)
        Me.lbl_info_1.TabIndex = 34
        Me.lbl_info_1.Text = "Info"
        '
        'lbl_customer_email
        '
        Me.lbl_customer_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_email.Location = New System.Drawing.Point(232, 154)
        Me.lbl_customer_email.Name = "lbl_customer_email"
        Me.lbl_customer_email.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_email.TabIndex = 35
        Me.lbl_customer_email.Text = "Email"
        '
        'customer_email
        '
        Me.customer_email.Location = New System.Drawing.Point(304, 152)
        Me.customer_email.Name = "customer_email"
        Me.customer_email.Size = New System.Drawing.Size(184, 20)
        Me.customer_email.TabIndex = 14
        '
        'lbl_customer_www
        '
        Me.lbl_customer_www.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_www.Location = New System.Drawing.Point(504, 154)
        Me.lbl_customer_www.Name = "lbl_customer_www"
        Me.lbl_customer_www.Size = New System.Drawing.Size(40, 16)
        Me.lbl_customer_www.TabIndex = 37
        Me.lbl_customer_www.Text = "www."
        '
        'customer_www
        '
        Me.customer_www.Location = New System.Drawing.Point(544, 152)
        Me.customer_www.Name = "customer_www"
        Me.customer_www.Size = New System.Drawing.Size(280, 20)
        Me.customer_www.TabIndex = 15
        '
        'lbl_card_type
        '
        Me.lbl_card_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_card_type.Location = New System.Drawing.Point(304, 176)
        Me.lbl_card_type.Name = "lbl_card_type"
        Me.lbl_card_type.Size = New System.Drawing.Size(64, 16)
        Me.lbl_card_type.TabIndex = 39
        Me.lbl_card_type.Text = "Type"
        '
        'customer_card_type_1
        '
        Me.customer_card_type_1.Location = New System.Drawing.Point(304, 192)
        Me.customer_card_type_1.Name = "customer_card_type_1"
        Me.customer_card_type_1.Size = New System.Drawing.Size(64, 20)
        Me.customer_card_type_1.TabIndex = 16
        '
        'customer_card_number_1
        '
        Me.customer_card_number_1.Location = New System.Drawing.Point(376, 192)
        Me.customer_card_number_1.Name = "customer_card_number_1"
        Me.customer_card_number_1.Size = New System.Drawing.Size(224, 20)
        Me.customer_card_number_1.TabIndex = 17
        '
        'customer_card_type_2
        '
        Me.customer_card_type_2.Location = New System.Drawing.Point(304, 216)
        Me.customer_card_type_2.Name = "customer_card_type_2"
        Me.customer_card_type_2.Size = New System.Drawing.Size(64, 20)
        Me.customer_card_type_2.TabIndex = 19
        '
        'customer_card_number_2
        '
        Me.customer_card_number_2.Location = New System.Drawing.Point(376, 216)
        Me.customer_card_number_2.Name = "customer_card_number_2"
        Me.customer_card_number_2.Size = New System.Drawing.Size(224, 20)
        Me.customer_card_number_2.TabIndex = 20
        '
        'lbl_customer_card_number
        '
        Me.lbl_customer_card_number.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_card_number.Location = New System.Drawing.Point(376, 176)
        Me.lbl_customer_card_number.Name = "lbl_customer_card_number"
        Me.lbl_customer_card_number.Size = New System.Drawing.Size(184, 16)
        Me.lbl_customer_card_number.TabIndex = 46
        Me.lbl_customer_card_number.Text = "Number"
        '
        'lbl_customer_card_expire
        '
        Me.lbl_customer_card_expire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_card_expire.Location = New System.Drawing.Point(600, 176)
        Me.lbl_customer_card_expire.Name = "lbl_customer_card_expire"
        Me.lbl_customer_card_expire.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_card_expire.TabIndex = 47
        Me.lbl_customer_card_expire.Text = "Expire"
        '
        'customer_card_expire_1
        '
        Me.customer_card_expire_1.AllowDrop = True
        Me.customer_card_expire_1.CustomFormat = "MM/yyyy"
        Me.customer_card_expire_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.customer_card_expire_1.Location = New System.Drawing.Point(600, 192)
        Me.customer_card_expire_1.Name = "customer_card_expire_1"
        Me.customer_card_expire_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.customer_card_expire_1.Size = New System.Drawing.Size(72, 20)
        Me.customer_card_expire_1.TabIndex = 18
        Me.customer_card_expire_1.Value = New Date(2004, 8, 8, 0, 0, 0, 0)
        '
        'customer_card_expire_2
        '
        Me.customer_card_expire_2.CustomFormat = "MM/yyyy"
        Me.customer_card_expire_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.customer_card_expire_2.Location = New System.Drawing.Point(600, 216)
        Me.customer_card_expire_2.Name = "customer_card_expire_2"
        Me.customer_card_expire_2.Size = New System.Drawing.Size(72, 20)
        Me.customer_card_expire_2.TabIndex = 21
        '
        'lbl_customer_type
        '
        Me.lbl_customer_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_type.Location = New System.Drawing.Point(536, 34)
        Me.lbl_customer_type.Name = "lbl_customer_type"
        Me.lbl_customer_type.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_customer_type.Size = New System.Drawing.Size(64, 16)
        Me.lbl_customer_type.TabIndex = 48
        Me.lbl_customer_type.Text = "Type"
        '
        'customer_type
        '
        Me.customer_type.Location = New System.Drawing.Point(608, 32)
        Me.customer_type.Name = "customer_type"
        Me.customer_type.Size = New System.Drawing.Size(216, 20)
        Me.customer_type.TabIndex = 5
        '
        'lbl_customer_memo
        '
        Me.lbl_customer_memo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer_memo.Location = New System.Drawing.Point(672, 176)
        Me.lbl_customer_memo.Name = "lbl_customer_memo"
        Me.lbl_customer_memo.Size = New System.Drawing.Size(128, 16)
        Me.lbl_customer_memo.TabIndex = 50
        Me.lbl_customer_memo.Text = "Memo"
        '
        'customer_memo
        '
        Me.customer_memo.Location = New System.Drawing.Point(672, 192)
        Me.customer_memo.Multiline = True
        Me.customer_memo.Name = "customer_memo"
        Me.customer_memo.Size = New System.Drawing.Size(152, 40)
        Me.customer_memo.TabIndex = 22
        '
        'status_bar
        '
        Me.status_bar.Location = New System.Drawing.Point(0, 561)
        Me.status_bar.Name = "status_bar"
        Me.status_bar.Size = New System.Drawing.Size(840, 16)
        Me.status_bar.TabIndex = 501
        '
        'lbl_order_delivery
        '
        Me.lbl_order_delivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_delivery.Location = New System.Drawing.Point(472, 248)
        Me.lbl_order_delivery.Name = "lbl_order_delivery"
        Me.lbl_order_delivery.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_order_delivery.Size = New System.Drawing.Size(72, 16)
        Me.lbl_order_delivery.TabIndex = 502
        Me.lbl_order_delivery.Text = "Delivery"
        '
        'order_delivery_date
        '
        Me.order_delivery_date.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.order_delivery_date.Location = New System.Drawing.Point(552, 246)
        Me.order_delivery_date.Name = "order_delivery_date"
        Me.order_delivery_date.Size = New System.Drawing.Size(96, 20)
        Me.order_delivery_date.TabIndex = 26
        '
        'lbl_order_order
        '
        Me.lbl_order_order.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_order.Location = New System.Drawing.Point(656, 248)
        Me.lbl_order_order.Name = "lbl_order_order"
        Me.lbl_order_order.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_order_order.Size = New System.Drawing.Size(64, 16)
        Me.lbl_order_order.TabIndex = 504
        Me.lbl_order_order.Text = "Order"
        '
        'order_order_date
        '
        Me.order_order_date.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.order_order_date.Location = New System.Drawing.Point(728, 246)
        Me.order_order_date.Name = "order_order_date"
        Me.order_order_date.Size = New System.Drawing.Size(96, 20)
        Me.order_order_date.TabIndex = 27
        '
        'order_pickup
        '
        Me.order_pickup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_pickup.Location = New System.Drawing.Point(376, 248)
        Me.order_pickup.Name = "order_pickup"
        Me.order_pickup.Size = New System.Drawing.Size(88, 16)
        Me.order_pickup.TabIndex = 25
        Me.order_pickup.Text = "Pick Up"
        '
        'order_paid
        '
        Me.order_paid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_paid.Location = New System.Drawing.Point(776, 432)
        Me.order_paid.Name = "order_paid"
        Me.order_paid.Size = New System.Drawing.Size(48, 16)
        Me.order_paid.TabIndex = 44
        Me.order_paid.Text = "Paid"
        '
        'order_name
        '
        Me.order_name.Location = New System.Drawing.Point(304, 272)
        Me.order_name.Name = "order_name"
        Me.order_name.Size = New System.Drawing.Size(224, 20)
        Me.order_name.TabIndex = 28
        '
        'order_company
        '
        Me.order_company.Location = New System.Drawing.Point(608, 272)
        Me.order_company.Name = "order_company"
        Me.order_company.Size = New System.Drawing.Size(216, 20)
        Me.order_company.TabIndex = 29
        '
        'order_address
        '
        Me.order_address.Location = New System.Drawing.Point(304, 296)
        Me.order_address.Name = "order_address"
        Me.order_address.Size = New System.Drawing.Size(520, 20)
        Me.order_address.TabIndex = 30
        '
        'order_city
        '
        Me.order_city.Location = New System.Drawing.Point(304, 320)
        Me.order_city.Name = "order_city"
        Me.order_city.Size = New System.Drawing.Size(224, 20)
        Me.order_city.TabIndex = 31
        '
        'order_state
        '
        Me.order_state.Location = New System.Drawing.Point(608, 320)
        Me.order_state.Name = "order_state"
        Me.order_state.Size = New System.Drawing.Size(72, 20)
        Me.order_state.TabIndex = 32
        '
        'order_zip
        '
        Me.order_zip.Location = New System.Drawing.Point(744, 320)
        Me.order_zip.Name = "order_zip"
        Me.order_zip.Size = New System.Drawing.Size(80, 20)
        Me.order_zip.TabIndex = 33
        '
        'order_phone_1
        '
        Me.order_phone_1.Location = New System.Drawing.Point(304, 344)
        Me.order_phone_1.Name = "order_phone_1"
        Me.order_phone_1.Size = New System.Drawing.Size(184, 20)
        Me.order_phone_1.TabIndex = 34
        '
        'order_phone_2
        '
        Me.order_phone_2.Location = New System.Drawing.Point(488, 344)
        Me.order_phone_2.Name = "order_phone_2"
        Me.order_phone_2.Size = New System.Drawing.Size(192, 20)
        Me.order_phone_2.TabIndex = 35
        '
        'order_phone_3
        '
        Me.order_phone_3.Location = New System.Drawing.Point(680, 344)
        Me.order_phone_3.Name = "order_phone_3"
        Me.order_phone_3.Size = New System.Drawing.Size(144, 20)
        Me.order_phone_3.TabIndex = 36
        '
        'order_product
        '
        Me.order_product.Location = New System.Drawing.Point(304, 368)
        Me.order_product.Multiline = True
        Me.order_product.Name = "order_product"
        Me.order_product.Size = New System.Drawing.Size(520, 48)
        Me.order_product.TabIndex = 38
        '
        'order_price
        '
        Me.order_price.Location = New System.Drawing.Point(304, 432)
        Me.order_price.Name = "order_price"
        Me.order_price.Size = New System.Drawing.Size(96, 20)
        Me.order_price.TabIndex = 39
        '
        'order_delivery_amount
        '
        Me.order_delivery_amount.Location = New System.Drawing.Point(472, 432)
        Me.order_delivery_amount.Name = "order_delivery_amount"
        Me.order_delivery_amount.Size = New System.Drawing.Size(104, 20)
        Me.order_delivery_amount.TabIndex = 41
        '
        'order_tax
        '
        Me.order_tax.Location = New System.Drawing.Point(576, 432)
        Me.order_tax.Name = "order_tax"
        Me.order_tax.Size = New System.Drawing.Size(104, 20)
        Me.order_tax.TabIndex = 42
        '
        'order_total
        '
        Me.order_total.Location = New System.Drawing.Point(680, 432)
        Me.order_total.Name = "order_total"
        Me.order_total.Size = New System.Drawing.Size(96, 20)
        Me.order_total.TabIndex = 43
        '
        'order_message
        '
        Me.order_message.Location = New System.Drawing.Point(304, 456)
        Me.order_message.Multiline = True
        Me.order_message.Name = "order_message"
        Me.order_message.Size = New System.Drawing.Size(520, 48)
        Me.order_message.TabIndex = 46
        '
        'order_instructions
        '
        Me.order_instructions.Location = New System.Drawing.Point(304, 504)
        Me.order_instructions.Multiline = True
        Me.order_instructions.Name = "order_instructions"
        Me.order_instructions.Size = New System.Drawing.Size(520, 48)
        Me.order_instructions.TabIndex = 48
        '
        'lbl_order_price
        '
        Me.lbl_order_price.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_price.Location = New System.Drawing.Point(304, 416)
        Me.lbl_order_price.Name = "lbl_order_price"
        Me.lbl_order_price.Size = New System.Drawing.Size(88, 16)
        Me.lbl_order_price.TabIndex = 524
        Me.lbl_order_price.Text = "Price"
        '
        'lbl_order_delivery_amount
        '
        Me.lbl_order_delivery_amount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_delivery_amount.Location = New System.Drawing.Point(472, 416)
        Me.lbl_order_delivery_amount.Name = "lbl_order_delivery_amount"
        Me.lbl_order_delivery_amount.Size = New System.Drawing.Size(96, 16)
        Me.lbl_order_delivery_amount.TabIndex = 525
        Me.lbl_order_delivery_amount.Text = "Delivery"
        '
        'lbl_order_tax
        '
        Me.lbl_order_tax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_tax.Location = New System.Drawing.Point(576, 416)
        Me.lbl_order_tax.Name = "lbl_order_tax"
        Me.lbl_order_tax.Size = New System.Drawing.Size(96, 16)
        Me.lbl_order_tax.TabIndex = 526
        Me.lbl_order_tax.Text = "Tax"
        '
        'lbl_order_total
        '
        Me.lbl_order_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_total.Location = New System.Drawing.Point(680, 416)
        Me.lbl_order_total.Name = "lbl_order_total"
        Me.lbl_order_total.Size = New System.Drawing.Size(88, 16)
        Me.lbl_order_total.TabIndex = 527
        Me.lbl_order_total.Text = "Total"
        '
        'lbl_order_name
        '
        Me.lbl_order_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_name.Location = New System.Drawing.Point(232, 272)
        Me.lbl_order_name.Name = "lbl_order_name"
        Me.lbl_order_name.Size = New System.Drawing.Size(72, 24)
        Me.lbl_order_name.TabIndex = 528
        Me.lbl_order_name.Text = "Name"
        '
        'lbl_order_company
        '
        Me.lbl_order_company.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_company.Location = New System.Drawing.Point(528, 272)
        Me.lbl_order_company.Name = "lbl_order_company"
        Me.lbl_order_company.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_order_company.Size = New System.Drawing.Size(72, 16)
        Me.lbl_order_company.TabIndex = 529
        Me.lbl_order_company.Text = "Company"
        '
        'lbl_order_address
        '
        Me.lbl_order_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_address.Location = New System.Drawing.Point(232, 296)
        Me.lbl_order_address.Name = "lbl_order_address"
        Me.lbl_order_address.Size = New System.Drawing.Size(72, 24)
        Me.lbl_order_address.TabIndex = 530
        Me.lbl_order_address.Text = "Address"
        '
        'lbl_order_city
        '
        Me.lbl_order_city.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_city.Location = New System.Drawing.Point(232, 320)
        Me.lbl_order_city.Name = "lbl_order_city"
        Me.lbl_order_city.Size = New System.Drawing.Size(72, 16)
        Me.lbl_order_city.TabIndex = 531
        Me.lbl_order_city.Text = "City"
        '
        'lbl_order_state
        '
        Me.lbl_order_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_state.Location = New System.Drawing.Point(536, 320)
        Me.lbl_order_state.Name = "lbl_order_state"
        Me.lbl_order_state.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_order_state.Size = New System.Drawing.Size(64, 16)
        Me.lbl_order_state.TabIndex = 532
        Me.lbl_order_state.Text = "State"
        '
        'lbl_order_zip
        '
        Me.lbl_order_zip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_zip.Location = New System.Drawing.Point(688, 320)
        Me.lbl_order_zip.Name = "lbl_order_zip"
        Me.lbl_order_zip.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_order_zip.Size = New System.Drawing.Size(48, 16)
        Me.lbl_order_zip.TabIndex = 533
        Me.lbl_order_zip.Text = "Zip"
        '
        'lbl_order_phones
        '
        Me.lbl_order_phones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_phones.Location = New System.Drawing.Point(232, 344)
        Me.lbl_order_phones.Name = "lbl_order_phones"
        Me.lbl_order_phones.Size = New System.Drawing.Size(72, 24)
        Me.lbl_order_phones.TabIndex = 534
        Me.lbl_order_phones.Text = "Phones"
        '
        'lbl_order_products
        '
        Me.lbl_order_products.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_products.Location = New System.Drawing.Point(232, 368)
        Me.lbl_order_products.Name = "lbl_order_products"
        Me.lbl_order_products.Size = New System.Drawing.Size(72, 24)
        Me.lbl_order_products.TabIndex = 535
        Me.lbl_order_products.Text = "Products"
        '
        'lbl_order_message
        '
        Me.lbl_order_message.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_message.Location = New System.Drawing.Point(232, 456)
        Me.lbl_order_message.Name = "lbl_order_message"
        Me.lbl_order_message.Size = New System.Drawing.Size(72, 16)
        Me.lbl_order_message.TabIndex = 536
        Me.lbl_order_message.Text = "Message"
        '
        'lbl_order_instructions
        '
        Me.lbl_order_instructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_order_instructions.Location = New System.Drawing.Point(232, 504)
        Me.lbl_order_instructions.Name = "lbl_order_instructions"
        Me.lbl_order_instructions.Size = New System.Drawing.Size(72, 16)
        Me.lbl_order_instructions.TabIndex = 537
        Me.lbl_order_instructions.Text = "Instruction"
        '
        'order_products_code
        '
        Me.order_products_code.Location = New System.Drawing.Point(272, 396)
        Me.order_products_code.Name = "order_products_code"
        Me.order_products_code.Size = New System.Drawing.Size(32, 20)
        Me.order_products_code.TabIndex = 37
        '
        'orders_message_code
        '
        Me.orders_message_code.Location = New System.Drawing.Point(272, 480)
        Me.orders_message_code.Name = "orders_message_code"
        Me.orders_message_code.Size = New System.Drawing.Size(32, 20)
        Me.orders_message_code.TabIndex = 45
        '
        'order_code_instructions
        '
        Me.order_code_instructions.Location = New System.Drawing.Point(272, 532)
        Me.order_code_instructions.Name = "order_code_instructions"
        Me.order_code_instructions.Size = New System.Drawing.Size(32, 20)
        Me.order_code_instructions.TabIndex = 47
        '
        'order_duplicate
        '
        Me.order_duplicate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_duplicate.Location = New System.Drawing.Point(224, 240)
        Me.order_duplicate.Name = "order_duplicate"
        Me.order_duplicate.Size = New System.Drawing.Size(72, 24)
        Me.order_duplicate.TabIndex = 540
        Me.order_duplicate.Text = "Copy"
        '
        'order_print
        '
        Me.order_print.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.order_print.Location = New System.Drawing.Point(296, 240)
        Me.order_print.Name = "order_print"
        Me.order_print.Size = New System.Drawing.Size(72, 24)
        Me.order_print.TabIndex = 541
        Me.order_print.Text = "Print"
        '
        'product_lookup_btn
        '
        Me.product_lookup_btn.Location = New System.Drawing.Point(232, 400)
        Me.product_lookup_btn.Name = "product_lookup_btn"
        Me.product_lookup_btn.Size = New System.Drawing.Size(32, 16)
        Me.product_lookup_btn.TabIndex = 37
        Me.product_lookup_btn.Text = "#"
        '
        'message_lookup_btn
        '
        Me.message_lookup_btn.Location = New System.Drawing.Point(232, 483)
        Me.message_lookup_btn.Name = "message_lookup_btn"
        Me.message_lookup_btn.Size = New System.Drawing.Size(32, 16)
        Me.message_lookup_btn.TabIndex = 45
        Me.message_lookup_btn.Text = "#"
        '
        'instruction_lookup_btn
        '
        Me.instruction_lookup_btn.Location = New System.Drawing.Point(232, 536)
        Me.instruction_lookup_btn.Name = "instruction_lookup_btn"
        Me.instruction_lookup_btn.Size = New System.Drawing.Size(32, 16)
        Me.instruction_lookup_btn.TabIndex = 47
        Me.instruction_lookup_btn.Text = "#"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(394, 416)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 545
        Me.Label2.Text = "Discount"
        '
        'order_discount
        '
        Me.order_discount.Location = New System.Drawing.Point(395, 432)
        Me.order_discount.Name = "order_discount"
        Me.order_discount.Size = New System.Drawing.Size(77, 20)
        Me.order_discount.TabIndex = 40
        '
        'paste_above
        '
        Me.paste_above.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paste_above.Location = New System.Drawing.Point(285, 270)
        Me.paste_above.Name = "paste_above"
        Me.paste_above.Size = New System.Drawing.Size(18, 22)
        Me.paste_above.TabIndex = 28
        Me.paste_above.Text = "*"
        Me.paste_above.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(840, 577)
        Me.Controls.Add(Me.paste_above)
        Me.Controls.Add(Me.order_discount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.instruction_lookup_btn)
        Me.Controls.Add(Me.message_lookup_btn)
        Me.Controls.Add(Me.product_lookup_btn)
        Me.Controls.Add(Me.order_print)
        Me.Controls.Add(Me.order_duplicate)
        Me.Controls.Add(Me.order_code_instructions)
        Me.Controls.Add(Me.orders_message_code)
        Me.Controls.Add(Me.order_products_code)
        Me.Controls.Add(Me.lbl_order_instructions)
        Me.Controls.Add(Me.lbl_order_message)
        Me.Controls.Add(Me.lbl_order_products)
        Me.Controls.Add(Me.lbl_order_phones)
        Me.Controls.Add(Me.lbl_order_zip)
        Me.Controls.Add(Me.lbl_order_state)
        Me.Controls.Add(Me.lbl_order_city)
        Me.Controls.Add(Me.lbl_order_address)
        Me.Controls.Add(Me.lbl_order_company)
        Me.Controls.Add(Me.lbl_order_name)
        Me.Controls.Add(Me.lbl_order_total)
        Me.Controls.Add(Me.lbl_order_tax)
        Me.Controls.Add(Me.lbl_order_delivery_amount)
        Me.Controls.Add(Me.lbl_order_price)
        Me.Controls.Add(Me.order_instructions)
        Me.Controls.Add(Me.order_message)
        Me.Controls.Add(Me.order_total)
        Me.Controls.Add(Me.order_tax)
        Me.Controls.Add(Me.order_delivery_amount)
        Me.Controls.Add(Me.order_price)
        Me.Controls.Add(Me.order_product)
        Me.Controls.Add(Me.order_phone_3)
        Me.Controls.Add(Me.order_phone_2)
        Me.Controls.Add(Me.order_phone_1)
        Me.Controls.Add(Me.order_zip)
        Me.Controls.Add(Me.order_state)
        Me.Controls.Add(Me.order_city)
        Me.Controls.Add(Me.order_address)
        Me.Controls.Add(Me.order_company)
        Me.Controls.Add(Me.order_name)
        Me.Controls.Add(Me.order_paid)
        Me.Controls.Add(Me.order_pickup)
        Me.Controls.Add(Me.order_order_date)
        Me.Controls.Add(Me.lbl_order_order)
        Me.Controls.Add(Me.order_delivery_date)
        Me.Controls.Add(Me.lbl_order_delivery)
        Me.Controls.Add(Me.status_bar)
        Me.Controls.Add(Me.customer_memo)
        Me.Controls.Add(Me.lbl_customer_memo)
        Me.Controls.Add(Me.customer_type)
        Me.Controls.Add(Me.lbl_customer_type)
        Me.Controls.Add(Me.customer_card_expire_2)
        Me.Controls.Add(Me.customer_card_expire_1)
        Me.Controls.Add(Me.lbl_customer_card_expire)
        Me.Controls.Add(Me.lbl_customer_card_number)
        Me.Controls.Add(Me.customer_card_number_2)
        Me.Controls.Add(Me.customer_card_type_2)
        Me.Controls.Add(Me.customer_card_number_1)
        Me.Controls.Add(Me.customer_card_type_1)
        Me.Controls.Add(Me.lbl_card_type)
        Me.Controls.Add(Me.customer_www)
        Me.Controls.Add(Me.lbl_customer_www)
        Me.Controls.Add(Me.customer_email)
        Me.Controls.Add(Me.lbl_customer_email)
        Me.Controls.Add(Me.lbl_info_1)
        Me.Controls.Add(Me.customer_info)
        Me.Controls.Add(Me.customer_phone_3)
        Me.Controls.Add(Me.customer_phone_2)
        Me.Controls.Add(Me.customer_phone_1)
        Me.Controls.Add(Me.lbl_customer_phones)
        Me.Controls.Add(Me.customer_zip)
        Me.Controls.Add(Me.lbl_customer_zip)
        Me.Controls.Add(Me.customer_state)
        Me.Controls.Add(Me.lbl_customer_state)
        Me.Controls.Add(Me.customer_city)
        Me.Controls.Add(Me.lbl_customer_city)
        Me.Controls.Add(Me.customer_address)
        Me.Controls.Add(Me.lbl_customer_address)
        Me.Controls.Add(Me.customer_company)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_customer_first)
        Me.Controls.Add(Me.lbl_customer_last)
        Me.Controls.Add(Me.customer_first)
        Me.Controls.Add(Me.customer_last)
        Me.Controls.Add(Me.order_save_button)
        Me.Controls.Add(Me.order_new_button)
        Me.Controls.Add(Me.customer_save_button)
        Me.Controls.Add(Me.new_customer_button)
        Me.Controls.Add(Me.orders_list)
        Me.Controls.Add(Me.customers_list)
        Me.Controls.Add(Me.lbl_orders)
        Me.Controls.Add(Me.lbl_customers)
        Me.Controls.Add(Me.btn_orders_find)
        Me.Controls.Add(Me.find_orders_txt)
        Me.Controls.Add(Me.find_customer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Flower Shop Software Version 4.0.3  August 2005"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
End Namespace
