Namespace PRIBEVIO
''' <summary>
''' Setup > Properties: the table editor over the property table of the database that the main
''' window uses.
''' </summary>
Public Class settings1
    Inherits generic

    Public Sub New()
        myCaller = My.Forms.Form1
        connection_string = myCaller.connection_string
        m_DataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM property ORDER BY id", connection_string)
        m_DataAdapter.TableMappings.Add("Table", "property")
        Text = "Properties"
    End Sub
End Class
End Namespace
