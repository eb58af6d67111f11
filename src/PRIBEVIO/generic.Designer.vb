Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class generic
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
        Me.table_grid = New System.Windows.Forms.DataGridView
        Me.save_btn = New System.Windows.Forms.Button
        Me.close_btn = New System.Windows.Forms.Button
        CType(Me.table_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'table_grid
        '
        Me.table_grid.Location = New System.Drawing.Point(3, 3)
        Me.table_grid.Name = "table_grid"
        Me.table_grid.Size = New System.Drawing.Size(587, 440)
        Me.table_grid.TabIndex = 0
        '
        'save_btn
        '
        Me.save_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save_btn.Location = New System.Drawing.Point(3, 449)
        Me.save_btn.Name = "save_btn"
        Me.save_btn.Size = New System.Drawing.Size(106, 25)
        Me.save_btn.TabIndex = 1
        Me.save_btn.Text = "Save"
        '
        'close_btn
        '
        Me.close_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.close_btn.Location = New System.Drawing.Point(491, 449)
        Me.close_btn.Name = "close_btn"
        Me.close_btn.Size = New System.Drawing.Size(99, 25)
        Me.close_btn.TabIndex = 2
        Me.close_btn.Text = "Close"
        '
        'generic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 477)
        Me.Controls.Add(Me.close_btn)
        Me.Controls.Add(Me.save_btn)
        Me.Controls.Add(Me.table_grid)
        Me.Name = "generic"
        Me.Text = "Setup"
        CType(Me.table_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents table_grid As System.Windows.Forms.DataGridView
    Friend WithEvents save_btn As System.Windows.Forms.Button
    Friend WithEvents close_btn As System.Windows.Forms.Button
End Class
End Namespace
