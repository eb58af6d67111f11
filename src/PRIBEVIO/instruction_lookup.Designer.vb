Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class instruction_lookup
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
        Me.instruction_grid = New System.Windows.Forms.DataGridView
        Me.select_button = New System.Windows.Forms.Button
        Me.close_btn = New System.Windows.Forms.Button
        CType(Me.instruction_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'instruction_grid
        '
        Me.instruction_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.instruction_grid.Location = New System.Drawing.Point(3, 3)
        Me.instruction_grid.Name = "instruction_grid"
        Me.instruction_grid.Size = New System.Drawing.Size(407, 540)
        Me.instruction_grid.TabIndex = 0
        Me.instruction_grid.Text = "DataGridView1"
        '
        'select_button
        '
        Me.select_button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.select_button.Location = New System.Drawing.Point(3, 549)
        Me.select_button.Name = "select_button"
        Me.select_button.Size = New System.Drawing.Size(106, 25)
        Me.select_button.TabIndex = 1
        Me.select_button.Text = "Select"
        '
        'close_btn
        '
        Me.close_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.close_btn.Location = New System.Drawing.Point(311, 549)
        Me.close_btn.Name = "close_btn"
        Me.close_btn.Size = New System.Drawing.Size(99, 25)
        Me.close_btn.TabIndex = 2
        Me.close_btn.Text = "Close"
        '
        'instruction_lookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 577)
        Me.Controls.Add(Me.close_btn)
        Me.Controls.Add(Me.select_button)
        Me.Controls.Add(Me.instruction_grid)
        Me.Name = "instruction_lookup"
        Me.Text = "Instruction Look Up"
        CType(Me.instruction_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents instruction_grid As System.Windows.Forms.DataGridView
    Friend WithEvents select_button As System.Windows.Forms.Button
    Friend WithEvents close_btn As System.Windows.Forms.Button
End Class
End Namespace
