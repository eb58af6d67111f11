Namespace PRIBEVIO
Public Class explorer_form
    ' Loads the printout into the browser; Show previews it and print_it prints it.
    Public Sub callme(ByVal file As String)
        WebBrowser1.Navigate(file)
    End Sub

    Public Sub print_it()
        WebBrowser1.Print()
    End Sub
End Class
End Namespace
