' Connects the main form to a Jet database and fills its lists and fields from it. On load, a
' connection string for the local database file is built, and set_network_db may replace it with a
' path stored in that file's property table. Both connections are then opened, and the property
' and language tables are cached in arrays that property_get and symbol search by name, ignoring
' case. Search text becomes a LIKE query whose rows fill customers_list; a customer id then drives
' build_orders and load_customer, which fill orders_list and the detail fields. The cached reads,
' lists and detail loads all run over db_connection, so they only work after Form1_Load has opened
' it.
Imports System.Data.OleDb
Namespace PRIBEVIO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The database file next to the executable is the default, used unless its property
            ' table names another location.
            connection_string = "provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\database1.mdb;User ID=Admin;Password=;Mode=ReadWrite;"
            ' This must run before db_connection gets its string, because set_network_db reads the
            ' db_location row from the local file through its own temporary connection.
            connection_string = set_network_db(connection_string)
            db_connection.ConnectionString = connection_string
            ado_connection.ConnectionString = connection_string
            db_connection.Open()
            ado_connection.Open()
            ' The property cache has to be filled before language_initialization and checkit,
            ' since both read only through property_get.
            property_populate()
            language_initialization()
            ' A which_one of 1 selects the property_value column of the cached row.
            automatic_search_on = property_get("automatic_search_on", 1)
            ' Passing "1" runs the unlock check without the table update that checkit makes only
            ' for "2".
            checkit("1")
        Catch ex As Exception
            ' Any failure above lands here, including an unreachable database path; the
            ' network_open form is then shown so the path can be set.
            MsgBox("An error occured in Form1_Load, db connection opening make sure that the database path is set the right way" + ex.ToString)
            Try
                Dim network_open_form As New network_open
                network_open_form.Show()
            Catch ex2 As Exception
                MsgBox("Error in trying to display an a network path setting")
            End Try
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' The cached unlock_code row decides the outcome, and nothing happens when its value matches
    ''' the accepted code. The prompt and form close only happen if the value is the other listed
    ''' code or the extra column is "0". The update for "2" goes to the table through ado_connection
    ''' only, so the cached properties array keeps its old values until property_populate runs
    ''' again.
    ''' </summary>
    Public Function checkit(ByVal value As String)
        Try
            If property_get("unlock_code", 1) <> "2828" Then
                ' A which_one of 2 reads the extra column. With no unlock_code row, property_get
                ' returns "unlock_code" for both lookups, so neither condition holds and no prompt
                ' appears.
                If property_get("unlock_code", 1) = "1111" Or property_get("unlock_code", 2) = "0" Then
                    MsgBox("Thank you for using the trial version of the braberen.  Please enter an unlock_code.  For more information please visit http://www.vendor.example")
                    Dim unlock_codeform As New unlock_code
                    unlock_codeform.ShowDialog()
                    ' The form closes once the dialog returns, whatever was entered in it.
                    Me.Close()
                End If
                If value = "2" Then
                    Dim sql As String
                    sql = "Update property SET property_value = '1111', extra = '0' WHERE property_name= 'unlock_code'"
                    ado_connection.Execute(sql)
                End If
            End If
        Catch ex As Exception
            ' Any exception during the check also closes the form.
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the string it was given unless exactly the stored rows say otherwise. If any
    ''' db_location row is empty, the original comes back at once. Otherwise the value of the last
    ''' row read becomes the new Data Source, keeping the same provider, user and mode.
    ''' </summary>
    Public Function set_network_db(ByVal original_string)
        Dim db_location As String
        Try
            Dim path_connection As New OleDbConnection
            path_connection.ConnectionString = original_string
            path_connection.Open()
            Dim sql As String = "SELECT property_value FROM property WHERE property_name = 'db_location'"
            Dim command As New OleDbCommand(sql, path_connection)
            Dim read As OleDbDataReader = command.ExecuteReader()
            While read.Read()
                db_location = null_killer(read.Item("property_value"))
                If db_location = "" Then
                    read.Close()
                    path_connection.Close()
                    Return original_string
                End If
            End While
            read.Close()
            command = Nothing
            path_connection.Close()
            ' With no db_location row the local database stays in use.
            If db_location = "" Then Return original_string
            ' For example, a stored value of D:\data\shop.mdb yields the same provider string with
            ' Data Source=D:\data\shop.mdb.
            original_string = "provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + db_location + ";User ID=Admin;Password=;Mode=ReadWrite;"
            Return original_string
        Catch ex As Exception
            MsgBox("A wrong database path, please make sure that the database path is set right")
            ' At this point in Form1_Load, db_connection has not been opened yet, and returning
            ' the original string keeps loading on the local file.
            db_connection.Close()
            Return original_string
        End Try
    End Function
    Public Function language_initialization()
        Try
            ' The language value is used as a column name of the lang table, and language_symbols
            ' sets the size of the translation array.
            Dim current_language As String = property_get("language", 1)
            Dim language_symbols As String = property_get("language_symbols", 1)

            load_language(current_language, language_symbols)
            language_populate_main_form()
        Catch ex As Exception
            MsgBox("Failed to load a default language")
        End Try
    End Function
    ''' <summary>
    ''' Builds the translation array: column 0 holds the english text and column 1 holds the text
    ''' from the column named by current_language. The array gets language_symbols + 1 rows, so a
    ''' value of 500 gives rows 0 to 500. Once rows run past that bound, the assignment throws, and
    ''' the Catch reports load_lang failed while keeping the rows already stored.
    ''' </summary>
    Public Function load_language(ByVal current_language, ByVal language_symbols)
        Try
            Dim sql As String = "SELECT english, " & current_language & " FROM lang"
            Dim command As New OleDbCommand(sql, db_connection)
            Dim read As OleDbDataReader = command.ExecuteReader()
            Dim count As Integer
            ' ReDim without Preserve discards any earlier translations before reloading.
            ReDim language(language_symbols, 2)
            count = 0
            While read.Read
                language(count, 0) = null_killer(read.Item("english"))
                language(count, 1) = null_killer(read.Item(current_language))
                count = count + 1
                If language_symbols < count Then
                    MsgBox("Please reset the (language_symbols) property to a higher number 500 or 1000")
                End If
            End While
            read.Close()
            command = Nothing
        Catch ex As Exception
            MsgBox("load_lang failed " + ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Copies each property row into properties as name, value and extra. If the table holds more
    ''' rows than the array, the assignment throws and only a console line is written; rows read
    ''' before that stay cached.
    ''' </summary>
    Public Function property_populate()
        Try
            Dim sql As String = "SELECT * FROM property"
            Dim command As New OleDbCommand(sql, db_connection)
            Dim read As OleDbDataReader = command.ExecuteReader()
            Dim count As Integer
            count = 0
            While read.Read
                properties(count, 0) = null_killer(read.Item("property_name"))
                properties(count, 1) = null_killer(read.Item("property_value"))
                properties(count, 2) = null_killer(read.Item("extra"))
                count = count + 1
            End While

            read.Close()
            command = Nothing
        Catch ex As Exception
            Console.WriteLine("error in property_populate")
        End Try
    End Function
    ''' <summary>
    ''' Does a linear search that ignores case, and the first matching row wins. When no name
    ''' matches, the name itself is returned, so property_get("language", 1) with no language row
    ''' yields "language", which load_language then uses as a column name. An exception makes the
    ''' function return Nothing.
    ''' </summary>
    Public Function property_get(ByVal name, ByVal which_one) 'which_one asks for the property value or the extra option
        Try
            ' UBound without a dimension argument gives the upper bound of the first dimension,
            ' which is the row index.
            For i = 0 To UBound(properties)
                If UCase(properties(i, 0)) = UCase(name) Then
                    Return properties(i, which_one)
                End If
            Next
            Return name
        Catch ex As Exception
            Console.WriteLine("error in property_get")
        End Try
    End Function
    Public Function language_populate_main_form()
        Try
            ' Only controls placed directly on the form are visited, and controls inside
            ' containers keep their text. A control's current text is the lookup key, so designer
            ' text must match the english column.
            For Each c As Control In Controls
                If TypeOf c Is Label Or TypeOf c Is Button Or TypeOf c Is CheckBox Or TypeOf CObj(c) Is MenuItem Then
                    c.Text = symbol(c.Text)
                End If
            Next
            ' Menu items are not in Controls, so the main menu is walked separately, down to two
            ' levels.
            For Each menu_control As MenuItem In MainMenu1.MenuItems
                menu_control.Text = symbol(menu_control.Text)
                For Each menu_control_2 As MenuItem In menu_control.MenuItems
                    menu_control_2.Text = symbol(menu_control_2.Text)
                Next
            Next
        Catch ex As Exception
            'for now the program doesn't respond on error since the main form and it's label dont have a name let them name them themselves
        End Try
    End Function
    ''' <summary>
    ''' Returns the translation whose english text matches name, ignoring case, or name unchanged
    ''' when none does. For example, "last" finds a row whose english text is "Last".
    ''' </summary>
    Public Function symbol(ByVal name) As String
        Try
            For i = 0 To UBound(language)
                If UCase(language(i, 0)) = UCase(name) Then
                    Return language(i, 1)
                End If
            Next
            Return name
        Catch ex As Exception
            Console.WriteLine("error in symbol " + ex.ToString())
            Return name
        End Try

    End Function
    ''' <summary>
    ''' The where argument is inserted as a raw SQL condition. The value from the last row read is
    ''' returned, or a single space when no row matches or an error occurs, so callers must test for
    ''' " " rather than "".
    ''' </summary>
    Public Function get_value(ByVal table_name, ByVal where, ByVal data_value)
        Try
            Dim sql As String = "SELECT " & data_value & " FROM " & table_name & " WHERE " & where
            Console.WriteLine(sql)
            Dim command As New OleDbCommand(sql, db_connection)
            Dim return_value As String = " "
            Dim read As OleDbDataReader = command.ExecuteReader()
            While read.Read
                return_value = null_killer(read.Item(data_value))
            End While

            read.Close()
            command = Nothing
            Return return_value
        Catch ex As Exception
            Return " "
        End Try
    End Function
    ''' <summary>
    ''' Blank text lists every customer. Text with a space splits into a last-name prefix and a
    ''' first-name prefix, so "Smi Jo" gives clast LIKE 'Smi%' and cfirst LIKE 'Jo%'. Words after
    ''' the second are ignored, and "Smith " leaves an empty second part that matches any first
    ''' name.
    ''' </summary>
    Public Function load_customers_maker(ByVal customer_name As String)
        Try
            Dim sql As String
            If Trim(customer_name) = "" Then
                sql = "SELECT clast, cfirst, cid FROM cus ORDER BY clast, cfirst"
            ElseIf customer_name.IndexOf(" ") <> -1 Then
                Dim sections() As String = customer_name.Split(" ")
                ' Single quotes are doubled so that a name like O'Neil stays inside the SQL
                ' literal.
                sql = "SELECT clast, cfirst, cid FROM cus WHERE clast LIKE '" + Replace(sections(0), "'", "''") + "%' and cfirst like '" + Replace(sections(1), "'", "''") + "%' ORDER BY clast,cfirst"
            Else
                sql = "SELECT clast, cfirst, cid FROM cus WHERE clast LIKE '" + Replace(customer_name, "'", "''") + "%' ORDER BY clast,cfirst"
            End If
            load_customer_list(sql)
        Catch ex As Exception
        Finally
            'nothing to finalize
        End Try
    End Function


    Public Function load_customer_list(ByVal select_query As String)
        Try
            Dim command As New OleDbCommand(select_query, db_connection)
            Dim clast As New ColumnHeader
            Dim cfirst As New ColumnHeader
            Dim cid As New ColumnHeader
            Dim read As OleDbDataReader = command.ExecuteReader()
            ' ListView.Clear removes the column headers as well as the items, which is why the
            ' three columns are added again on every load.
            customers_list.Clear()
            clast.Text = "Last"
            clast.Width = 90
            cfirst.Text = "First"
            cfirst.Width = 90
            cid.Text = "CID"
            ' A width of 0 hides the id column while keeping it as subitem 2 for the order and
            ' detail lookups.
            cid.Width = 0
            customers_list.Columns.Add(clast)
            customers_list.Columns.Add(cfirst)
            customers_list.Columns.Add(cid)
            While read.Read()
                Dim lvi As New ListViewItem
                lvi.Text = null_killer(read.Item("clast"))
                lvi.SubItems.Add(null_killer(read.Item("cfirst")))
                lvi.SubItems.Add(null_killer(read.Item("cid")))
                customers_list.Items.Add(lvi)
            End While
            read.Close()
            If customers_list.Items.Count > 0 Then
                customers_list.Items(0).Selected = True
            End If
            ' A result of more than 200 rows runs checkit with "2", which writes to the
            ' unlock_code row.
            If customers_list.Items.Count > 200 Then
                checkit("2")
            End If
            command = Nothing
        Catch ex As Exception
            MsgBox("Error in list_loader" + ex.ToString())
        Finally
            'nothing to finalize
        End Try
    End Function
    Public Function build_orders(ByVal customer_id As String)
        Try
            If Trim(customer_id) <> "" And customer_id.Length > 0 Then
                ' CLng throws on a non-numeric id and that error is shown by the Catch; otherwise
                ' only a whole number reaches the SQL, so "12.6" becomes 13. Orders come newest
                ' first.
                Dim sql As String = "SELECT oname, oddate, oid FROM orders WHERE cid = " + CStr(CLng(customer_id)) + " ORDER BY oddate DESC"
                load_orders_list(sql)
            End If
        Catch ex As Exception
            MsgBox("Build_orders" + ex.ToString())
        End Try
    End Function
    Public Function load_orders_list(ByVal select_query As String)
        Try
            Dim command As New OleDbCommand(select_query, db_connection)
            Dim od As String = ""
            Dim oname As New ColumnHeader
            Dim oddate As New ColumnHeader
            Dim oid As New ColumnHeader
            Dim read As OleDbDataReader = command.ExecuteReader()
            orders_list.Clear()
            oname.Text = "Name"
            oname.Width = 110
            oddate.Text = "Date"
            oddate.Width = 70
            oid.Text = "OID"
            ' The order id column is hidden in the same way as the customer id, at width 0.
            oid.Width = 0
            orders_list.Columns.Add(oname)
            orders_list.Columns.Add(oddate)
            orders_list.Columns.Add(oid)
            While read.Read()
                Dim lvi As New ListViewItem
                lvi.Text = null_killer(read.Item("oname"))
                od = null_killer(read.Item("oddate"))
                ' Dates are shown in the short date format of the current Windows culture; orders
                ' come newest first. An order without a date shows an empty date.
                If od <> "" Then od = FormatDateTime(od, DateFormat.ShortDate)
                lvi.SubItems.Add(null_killer(od))
                lvi.SubItems.Add(null_killer(read.Item("oid")))
                orders_list.Items.Add(lvi)
            End While
            read.Close()
            If orders_list.Items.Count > 0 Then
                orders_list.Items(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox("Error in list_loader " + ex.ToString())
        Finally
            'nothing to finalize
        End Try
    End Function
    Public Function load_customer_verify(ByVal customer_id As String)
        Try
            ' An empty id does nothing, and a Nothing id throws on Length, which the Catch
            ' reports.
            If customer_id.Length = 0 Or customer_id = "" Then
            Else
                ' clear_customer runs before load_customer, so the fields are cleared first even
                ' if the id matches no row.
                clear_customer()
                load_customer(customer_id)
            End If
        Catch ex As Exception
            MsgBox("load_customer_verify " + ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' If several rows matched, the last one's values would remain in the fields.
    ''' </summary>
    Public Function load_customer(ByVal customer_id As String)
        Try
            Dim sql As String = "SELECT * FROM cus WHERE cid = " + CStr(CLng(customer_id)) 'customer_id is a string not a number
            Dim command As New OleDbCommand(sql, db_connection)
            Dim read As OleDbDataReader = command.ExecuteReader()
            While read.Read
                customer_last.Text = null_killer(read.Item("clast"))
                customer_first.Text = null_killer(read.Item("cfirst"))
                customer_company.Text = null_killer(read.Item("ccompany"))
                customer_type.Text = null_killer(read.Item("ctype"))
                customer_address.Text = null_killer(read.Item("caddress"))
                customer_city.Text = null_killer(read.Item("ccity"))
                customer_state.Text = null_killer(read.Item("cstate"))
                customer_zip.Text = null_killer(read.Item("czip"))
                customer_phone_1.Text = null_killer(read.Item("cphone"))
                customer_phone_2.Text = null_killer(read.Item("cphone2"))
                customer_phone_3.Text = null_killer(read.Item("cfax"))
                customer_info.Text = null_killer(read.Item("cinfo"))
                customer_email.Text = null_killer(read.Item("cemail"))
                customer_www.Text = null_killer(read.Item("cwww"))
                customer_card_type_1.Text = null_killer(read.Item("cctype"))
                customer_card_number_1.Text = null_killer(read.Item("ccnumber"))
                customer_card_expire_1.Text = null_killer(read.Item("ccexpdate"))
                customer_card_type_2.Text = null_killer(read.Item("cctype2"))
                customer_card_number_2.Text = null_killer(read.Item("ccnumber2"))
                customer_card_expire_2.Text = null_killer(read.Item("ccexpdate2"))
                Console.WriteLine(null_killer(read.Item("ccexpdate2")))
                customer_memo.Text = null_killer(read.Item("cmemo"))
            End While
            read.Close()
        Catch ex As Exception
            MsgBox("load_customer2 " + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors load_customer_verify for orders; since it never assigns a result, it returns
    ''' Nothing.
    ''' </summary>
    Public Function load_order_verify(ByVal order_id As String) As String
        Try
            If order_id.Length = 0 Or order_id = "" Then
            Else
                clear_order()
                load_order(order_id)
            End If
        Catch ex As Exception
            MsgBox("load_order_verify " + ex.ToString)
        End Try
    End Function

End Class
End Namespace
