Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class product_lookup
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
        Me.products_grid = New System.Windows.Forms.DataGridView
        Me.select_products = New System.Windows.Forms.Button
        Me.close_btn = New System.Windows.Forms.Button
        CType(Me.products_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'products_grid
        '
        Me.products_grid.Location = New System.Drawing.Point(3, 3)
        Me.products_grid.Name = "products_grid"
        Me.products_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.products_grid.Size = New System.Drawing.Size(302, 506)
        Me.products_grid.TabIndex = 0
        Me.products_grid.Text = "DataGridView1"
        '
        'select_products
        '
        Me.select_products.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.select_products.Location = New System.Drawing.Point(3, 515)
        Me.select_products.Name = "select_products"
        Me.select_products.Size = New System.Drawing.Size(74, 24)
        Me.select_products.TabIndex = 1
        Me.select_products.Text = "Select"
        '
        'close_btn
        '
        Me.close_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.close_btn.Location = New System.Drawing.Point(234, 515)
        Me.close_btn.Name = "close_btn"
        Me.close_btn.Size = New System.Drawing.Size(71, 23)
        Me.close_btn.TabIndex = 2
        Me.close_btn.Text = "Close"
        '
        'product_lookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 542)
        Me.Controls.Add(Me.close_btn)
        Me.Controls.Add(Me.select_products)
        Me.Controls.Add(Me.products_grid)
        Me.Name = "product_lookup"
        Me.Text = "Products Look Up"
        CType(Me.products_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents products_grid As System.Windows.Forms.DataGridView
    Friend WithEvents select_products As System.Windows.Forms.Button
    Friend WithEvents close_btn As System.Windows.Forms.Button
End Class
End Namespace
