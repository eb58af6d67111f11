Imports System.ComponentModel
Imports System.Data.OleDb
Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays Nothing until code assigns it. The two connection objects below are created with no
    ''' connection string, so a connection string has to be set on each one before it is opened, or
    ''' Open throws.
    ''' </summary>
    Public connection_string As String
    Public db_connection As New OleDbConnection
    ''' <summary>
    ''' This COM connection is a separate object from db_connection. Opening, closing or starting a
    ''' transaction on one has no effect on the other, so code that uses both has to manage each one
    ''' on its own.
    ''' </summary>
    Public ado_connection As New ADODB.Connection
    ''' <summary>
    ''' Starts as an empty string rather than Nothing. String members and comparisons called on it
    ''' before the first real assignment therefore do not raise a NullReferenceException.
    ''' </summary>
    Public current_cid As String = ""
    ''' <summary>
    ''' Initialised the same way as current_cid, so it is also a usable empty string until code
    ''' assigns a value.
    ''' </summary>
    Public current_oid As String = ""
    ''' <summary>
    ''' An Integer flag that starts at 1, not a Boolean. The shown code only ever sets it to 1, so
    ''' any test on it should compare against the same integer values that code assigns to it.
    ''' </summary>
    Public automatic_search_on As Integer = 1
    ''' <summary>
    ''' In VB the array bounds are inclusive upper limits, so this holds indices 0..500 by 0..2.
    ''' That is 501 rows of 3 columns, 1503 strings in all, each Nothing until it is filled. Row 500
    ''' is valid, and row 501 raises IndexOutOfRangeException.
    ''' </summary>
    Public language(500, 2) As String
    ''' <summary>
    ''' Holds indices 0..500 by 0..3, which is 501 rows of 4 columns, 2004 strings in all. This is
    ''' one column wider than language, so a loop written for one array cannot reuse the other's
    ''' column bound.
    ''' </summary>
    Public properties(500, 3) As String
#Region " Windows Form Designer generated code "

    ' The controls are made here, so they exist even when Load cannot open the database.
    Public Sub New()
        ' MyBase.New must come first. The field initialisers run right after it and before
        ' InitializeComponent: the two connection objects, the empty current_cid and current_oid,
        ' automatic_search_on and both arrays. So all of them already exist when the controls are
        ' built.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every Friend WithEvents control field is Nothing until InitializeComponent assigns it.
    ''' Assigning a WithEvents field attaches any handlers declared with Handles for it, and
    ''' reassigning it moves them to the new object. Code that replaces a control therefore keeps
    ''' its handlers only through the field.
    ''' </summary>
    Friend WithEvents find_customer As System.Windows.Forms.TextBox
    Friend WithEvents find_orders_txt As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customers As System.Windows.Forms.Label
    Friend WithEvents lbl_orders As System.Windows.Forms.Label
    Friend WithEvents btn_orders_find As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared as a ListView, so its rows are ListViewItem objects whose extra columns are
    ''' SubItems. Code that fills it or reads a selection has to use the same column order each
    ''' time.
    ''' </summary>
    Friend WithEvents orders_list As System.Windows.Forms.ListView
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents new_customer_button As System.Windows.Forms.Button
    Friend WithEvents customer_save_button As System.Windows.Forms.Button
    Friend WithEvents order_new_button As System.Windows.Forms.Button
    Friend WithEvents order_save_button As System.Windows.Forms.Button
    ''' <summary>
    ''' A ListView like orders_list. Its column layout is independent of orders_list, so the two
    ''' lists can have different columns and row formats.
    ''' </summary>
    Friend WithEvents customers_list As System.Windows.Forms.ListView
    Friend WithEvents customer_last As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_last As System.Windows.Forms.Label
    Friend WithEvents lbl_customer_first As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents customer_company As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_address As System.Windows.Forms.Label
    Friend WithEvents customer_address As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_city As System.Windows.Forms.Label
    Friend WithEvents customer_city As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_state As System.Windows.Forms.Label
    Friend WithEvents customer_state As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_zip As System.Windows.Forms.Label
    Friend WithEvents customer_zip As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_phones As System.Windows.Forms.Label
    Friend WithEvents customer_phone_1 As System.Windows.Forms.TextBox
    Friend WithEvents customer_phone_2 As System.Windows.Forms.TextBox
    Friend WithEvents customer_phone_3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_info_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_customer_email As System.Windows.Forms.Label
    Friend WithEvents customer_email As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_www As System.Windows.Forms.Label
    Friend WithEvents customer_www As System.Windows.Forms.TextBox
    Friend WithEvents lbl_card_type As System.Windows.Forms.Label
    Friend WithEvents lbl_customer_card_number As System.Windows.Forms.Label
    Friend WithEvents lbl_customer_card_expire As System.Windows.Forms.Label
    Friend WithEvents customer_card_type_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_type As System.Windows.Forms.Label
    Friend WithEvents customer_type As System.Windows.Forms.TextBox
    Friend WithEvents lbl_customer_memo As System.Windows.Forms.Label
    Friend WithEvents customer_memo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A StatusBar rather than a StatusStrip. Text shown on it is set through its Text property or
    ''' its panels, depending on how InitializeComponent configures it.
    ''' </summary>
    Friend WithEvents status_bar As System.Windows.Forms.StatusBar
    Friend WithEvents lbl_order_delivery As System.Windows.Forms.Label
    Friend WithEvents lbl_order_order As System.Windows.Forms.Label
    Friend WithEvents order_pickup As System.Windows.Forms.CheckBox
    Friend WithEvents order_paid As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both order date fields are DateTimePickers. Their Value is always a valid DateTime, so they
    ''' cannot hold an empty date the way the text boxes can hold empty text.
    ''' </summary>
    Friend WithEvents order_delivery_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents order_order_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents order_name As System.Windows.Forms.TextBox
    Friend WithEvents order_company As System.Windows.Forms.TextBox
    Friend WithEvents order_address As System.Windows.Forms.TextBox
    Friend WithEvents order_city As System.Windows.Forms.TextBox
    Friend WithEvents order_state As System.Windows.Forms.TextBox
    Friend WithEvents order_zip As System.Windows.Forms.TextBox
    Friend WithEvents order_phone_1 As System.Windows.Forms.TextBox
    Friend WithEvents order_phone_2 As System.Windows.Forms.TextBox
    Friend WithEvents order_phone_3 As System.Windows.Forms.TextBox
    Friend WithEvents order_product As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The price, delivery amount, tax, total and discount boxes are plain TextBoxes. Their
    ''' contents are strings that have to be parsed before any arithmetic, and empty or non-numeric
    ''' text has to be handled at that point.
    ''' </summary>
    Friend WithEvents order_price As System.Windows.Forms.TextBox
    Friend WithEvents order_delivery_amount As System.Windows.Forms.TextBox
    Friend WithEvents order_tax As System.Windows.Forms.TextBox
    Friend WithEvents order_total As System.Windows.Forms.TextBox
    Friend WithEvents order_message As System.Windows.Forms.TextBox
    Friend WithEvents order_instructions As System.Windows.Forms.TextBox
    Friend WithEvents lbl_order_price As System.Windows.Forms.Label
    Friend WithEvents lbl_order_delivery_amount As System.Windows.Forms.Label
    Friend WithEvents lbl_order_tax As System.Windows.Forms.Label
    Friend WithEvents lbl_order_total As System.Windows.Forms.Label
    Friend WithEvents lbl_order_name As System.Windows.Forms.Label
    Friend WithEvents lbl_order_company As System.Windows.Forms.Label
    Friend WithEvents lbl_order_address As System.Windows.Forms.Label
    Friend WithEvents lbl_order_city As System.Windows.Forms.Label
    Friend WithEvents lbl_order_state As System.Windows.Forms.Label
    Friend WithEvents lbl_order_zip As System.Windows.Forms.Label
    Friend WithEvents lbl_order_phones As System.Windows.Forms.Label
    Friend WithEvents lbl_order_products As System.Windows.Forms.Label
    Friend WithEvents lbl_order_message As System.Windows.Forms.Label
    Friend WithEvents lbl_order_instructions As System.Windows.Forms.Label
    Friend WithEvents order_products_code As System.Windows.Forms.TextBox
    Friend WithEvents orders_message_code As System.Windows.Forms.TextBox
    Friend WithEvents order_code_instructions As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is a Button, unlike order_new at 130, which is a MenuItem. Names in this class do not
    ''' reliably show the control type.
    ''' </summary>
    Friend WithEvents order_duplicate As System.Windows.Forms.Button
    Friend WithEvents order_print As System.Windows.Forms.Button
    Friend WithEvents customer_first As System.Windows.Forms.TextBox
    Friend WithEvents customer_info As System.Windows.Forms.TextBox
    Friend WithEvents customer_card_type_2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each card slot has a matching type, number and expiry field carrying the same _1 or _2
    ''' suffix. Code that reads one slot should use the same suffix for all three.
    ''' </summary>
    Friend WithEvents customer_card_expire_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents customer_card_expire_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents customer_card_number_1 As System.Windows.Forms.TextBox
    Friend WithEvents customer_card_number_2 As System.Windows.Forms.TextBox
    Friend WithEvents menu_file As System.Windows.Forms.MenuItem
    Friend WithEvents menu_file_open As System.Windows.Forms.MenuItem
    Friend WithEvents menu_file_exit As System.Windows.Forms.MenuItem
    Friend WithEvents menu_customer As System.Windows.Forms.MenuItem
    Friend WithEvents menu_customer_new As System.Windows.Forms.MenuItem
    Friend WithEvents menu_customer_save As System.Windows.Forms.MenuItem
    Friend WithEvents menu_customer_update As System.Windows.Forms.MenuItem
    Friend WithEvents menu_customer_delete As System.Windows.Forms.MenuItem
    Friend WithEvents menu_order As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem with no menu_ prefix. It has a different type and different events from the
    ''' Button order_new_button.
    ''' </summary>
    Friend WithEvents order_new As System.Windows.Forms.MenuItem
    Friend WithEvents menu_order_save As System.Windows.Forms.MenuItem
    Friend WithEvents menu_order_update As System.Windows.Forms.MenuItem
    Friend WithEvents menu_order_delete As System.Windows.Forms.MenuItem
    Friend WithEvents menu_print As System.Windows.Forms.MenuItem
    Friend WithEvents menu_print_work_order As System.Windows.Forms.MenuItem
    Friend WithEvents menu_print_invoice As System.Windows.Forms.MenuItem
    Friend WithEvents menu_print_message_card As System.Windows.Forms.MenuItem
    Friend WithEvents menu_report As System.Windows.Forms.MenuItem
    Friend WithEvents menu_report_customer As System.Windows.Forms.MenuItem
    Friend WithEvents menu_report_invoice As System.Windows.Forms.MenuItem
    Friend WithEvents menu_report_monthly As System.Windows.Forms.MenuItem
    Friend WithEvents menu_report_yearly As System.Windows.Forms.MenuItem
    Friend WithEvents menu_about As System.Windows.Forms.MenuItem
    Friend WithEvents menu_about_software As System.Windows.Forms.MenuItem
    Friend WithEvents menu_about_company As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_database As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_properties As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_language As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_products As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_messages As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_instructions As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_templates As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_deliveries As System.Windows.Forms.MenuItem
    Friend WithEvents menu_setup_store As System.Windows.Forms.MenuItem
    Friend WithEvents menu_about_code As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem named with a trailing _menu instead of a leading menu_, so searching for the
    ''' menu_ prefix will not find it.
    ''' </summary>
    Friend WithEvents tax_menu As System.Windows.Forms.MenuItem
    Friend WithEvents product_lookup_btn As System.Windows.Forms.Button
    Friend WithEvents message_lookup_btn As System.Windows.Forms.Button
    Friend WithEvents instruction_lookup_btn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Button whose handlers, if any are attached with Handles, are wired up when
    ''' InitializeComponent assigns this field.
    ''' </summary>
    Friend WithEvents paste_above As System.Windows.Forms.Button
    Friend WithEvents menu_setup_discounts As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Declared last among the controls but holds text like the other order amount boxes, so its
    ''' value also needs parsing before use.
    ''' </summary>
    Friend WithEvents order_discount As System.Windows.Forms.TextBox

#End Region

End Class
End Namespace
