Imports System.Data.OleDb
Imports System.Windows.Forms
Namespace PRIBEVIO
Public Class product_lookup
    Public myCaller As Form1
    Public m_DataAdapter As System.Data.OleDb.OleDbDataAdapter
    Public m_DataSet As New DataSet
    Public connection_string As String
    Private invoice_print_template As String
    Public sourcecode As String

    Private Sub product_lookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            m_DataSet.Clear()

            '' find the current movements that need to be acted on
            Dim SelectCommand As String = "select * from products"
            m_DataAdapter = New OleDbDataAdapter(SelectCommand, myCaller.connection_string)
            ' The default "Table" result is named products. It is the only table filled, so
            ' Tables(0) below is that table.
            m_DataAdapter.TableMappings.Add("Table", "products")
            m_DataAdapter.Fill(m_DataSet)

            products_grid.DataSource = m_DataSet.Tables(0)

        Catch ex As Exception
            MsgBox("failed to load product_lookup_load" + ex.ToString)
        End Try
    End Sub

    Private Sub select_products_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles select_products.Click
        ' loop through the rows in the select
        Try
            ' input all the data rows into the 
            Dim price As Double = 0.0
            ' The product list starts and ends with a space, e.g. rose and lily give " rose lily
            ' ".
            Dim product As String = " "
            ' Only selected rows count. With none selected, the price is set to 0 and the product
            ' to a single space.
            For Each myRow As DataGridViewRow In products_grid.SelectedRows
                product = product & myRow.Cells("pproduct").Value & " "
                ' price cell sometimes has only alpha numeric value
                Try
                    price += CType(myRow.Cells("pprice").Value, Double)
                Catch ex As Exception
                End Try

            Next
            ' put these variables back into the main from
            myCaller.order_price.Text = price
            myCaller.order_product.Text = product
            ' finally if all is well close this form
            Me.Close()
        Catch ex As Exception
            MsgBox("error in select_products_click" + ex.ToString)
        End Try
    End Sub

    Private Sub close_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_btn.Click
        Me.Close()
    End Sub
End Class
End Namespace
