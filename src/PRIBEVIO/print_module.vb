' Builds an HTML print-out from a template file, then either previews it or prints it. Each public
' print routine looks up a template file name with myCaller.property_get and runs the helpers in a
' fixed order over the shared sourcecode string. open_file loads the template, translate swaps
' language tokens, fill_with_data copies form values, property_fill inserts property values,
' save_it writes temp_file and open_explorer shows or prints that file. The helpers pass data only
' through main_print_template and sourcecode, so they must run in this order, and myCaller must be
' set before any of them is called.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Namespace PRIBEVIO
Module print_module
    ''' <summary>
    ''' Every print overwrites this one file, so each print-out replaces the one before it.
    ''' </summary>
    Public temp_file As String = Application.StartupPath + "\temp_main_print_out.html"
    Public myCaller As Form1
    Public main_print_template As String
    Public sourcecode As String
    ''' <summary>
    ''' Unlike the other routines this skips fill_with_data, so tags named after form controls stay
    ''' in the output, and any error is only written to the console.
    ''' </summary>
    Public Function invoice_print()
        Try
            main_print_template = myCaller.property_get("invoice_print_template", 1)
            main_print_template = Application.StartupPath() + "\" + main_print_template
            open_file()
            translate()
            property_fill()
            save_it()
            open_explorer("invoice_print_template_preview")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function

    Public Function print_main_information()
        Try
            main_print_template = myCaller.property_get("main_print_template", 1)
            main_print_template = Application.StartupPath() + "\" + main_print_template
            open_file()
            translate()
            fill_with_data()
            property_fill()
            save_it()
            open_explorer("main_print_template_preview")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function

    Public Function print_message_card()
        Try
            main_print_template = myCaller.property_get("message_card_template", 1)
            main_print_template = Application.StartupPath() + "\" + main_print_template
            open_file()
            translate()
            fill_with_data()
            property_fill()
            save_it()
            open_explorer("message_preview")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' This is the only print routine that passes a failure on to its caller, including a missing
    ''' template that open_file rethrows.
    ''' </summary>
    Public Function print_main_invoice()
        Try
            main_print_template = myCaller.property_get("main_invoice_template", 1)
            main_print_template = Application.StartupPath() + "\" + main_print_template
            open_file()
            translate()
            fill_with_data()
            property_fill()
            save_it()
            open_explorer("main_invoice_preview")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            ' The caller advances the invoice number only when this returns.
            Throw

        End Try
    End Function


    ''''''''''''''''''''''''''''''''''''''''
    '' utility functions
    ''''''''''''''''''''''''''''''''''''''''
    Public Function open_file()
        Try

            '' open main_print_template
            Dim sourcecode_reader As New IO.StreamReader(main_print_template)
            '' read everything in sourcecode_reader into a string variable
            sourcecode = sourcecode_reader.ReadToEnd
            sourcecode_reader.Close()
            sourcecode_reader = Nothing
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            ' Without its template nothing is printed, not the previous document.
            Throw
        End Try

    End Function
    Public Function translate()
        Try
            '' now we search for and replace the language codes
            Dim i As Integer
            ' language is a two-column array: column 0 holds the token and column 1 its
            ' replacement, so with row ("Total", "Summe") the text <!--ltstart-->Total<!--ltend-->
            ' becomes Summe.
            For i = 0 To UBound(myCaller.language)
                sourcecode = sourcecode.Replace("<!--ltstart-->" + myCaller.language(i, 0) + "<!--ltend-->", myCaller.language(i, 1))
            Next i
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function
    Public Function fill_with_data()
        '' now we search for and replace template tags with values on the form
        Try


            ' Controls holds only the form's direct children, so controls inside containers are
            ' not reached. The tag is the control's name, so a TextBox named order_price fills
            ' <!--order_price-->.
            For Each ctrl As Control In myCaller.Controls
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is DateTimePicker Then
                    sourcecode = sourcecode.Replace("<!--" + ctrl.Name + "-->", ctrl.Text)
                End If
                If TypeOf ctrl Is CheckBox Then
                End If

            Next
            ' The current date and time are turned into a string in the current culture's format.
            sourcecode = sourcecode.Replace("<!--system_date-->", DateTime.Now())

            ' When selected_oid is zero or negative, the <!--current_oid--> tag is left in the
            ' output unchanged.
            If myCaller.selected_oid > 0 Then
                sourcecode = sourcecode.Replace("<!--current_oid-->", myCaller.selected_oid())
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function
    Public Function property_fill()
        '' fill in the rest of the properties (this is so we dont need to use the fancy linked images
        Try
            Dim h As Integer
            ' This runs after fill_with_data, so when a property and a form control share a name,
            ' the control's text has already replaced that tag.
            For h = 0 To UBound(myCaller.properties)
                sourcecode = sourcecode.Replace("<!--" + myCaller.properties(h, 0) + "-->", myCaller.properties(h, 1))
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function
    Public Function open_explorer(ByVal template As String)
        '' if the template flag is set to show
        Try
            Dim ef As explorer_form
            ef = New explorer_form
            ef.callme(temp_file)
            ' A value of 1 opens the preview window, and any other value prints directly. In both
            ' cases explorer_form has already been given temp_file.
            If myCaller.property_get(template, 1) = 1 Then
                ef.Show()
            Else
                ef.print_it()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Function
    Public Function save_it()
        ' finally save the source code.... the caller actually calls the popup function on the activation
        Try
            ' False makes the writer overwrite the file rather than append to it.
            Dim sourcecode_writer As New IO.StreamWriter(temp_file, False)
            sourcecode_writer.Write(sourcecode)
            '' save temperary file
            sourcecode_writer.Close()
            sourcecode_writer = Nothing
            Exit Function
        Catch
            MsgBox("problem in saving")

        Finally
        End Try


    End Function
End Module
End Namespace
