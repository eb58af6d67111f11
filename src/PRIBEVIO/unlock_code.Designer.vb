Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class unlock_code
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
        Me.code_box = New System.Windows.Forms.TextBox
        Me.save_btn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'code_box
        '
        Me.code_box.Location = New System.Drawing.Point(12, 12)
        Me.code_box.Name = "code_box"
        Me.code_box.Size = New System.Drawing.Size(276, 20)
        Me.code_box.TabIndex = 0
        '
        'save_btn
        '
        Me.save_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save_btn.Location = New System.Drawing.Point(12, 41)
        Me.save_btn.Name = "save_btn"
        Me.save_btn.Size = New System.Drawing.Size(93, 23)
        Me.save_btn.TabIndex = 1
        Me.save_btn.Text = "Save"
        '
        'unlock_code
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 75)
        Me.Controls.Add(Me.save_btn)
        Me.Controls.Add(Me.code_box)
        Me.Name = "unlock_code"
        Me.Text = "Enter Code"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents code_box As System.Windows.Forms.TextBox
    Friend WithEvents save_btn As System.Windows.Forms.Button
End Class
End Namespace
