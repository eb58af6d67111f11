Namespace PRIBEVIO
Module start
    ''' <summary>
    ''' Runs the default Form1 instance, the same window that other forms reach through
    ''' My.Forms.Form1.
    ''' </summary>
    Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub
End Module
End Namespace
