Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class company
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
        Me.address_label = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'address_label
        '
        Me.address_label.Location = New System.Drawing.Point(12, 9)
        Me.address_label.Name = "address_label"
        Me.address_label.Size = New System.Drawing.Size(376, 23)
        Me.address_label.TabIndex = 0
        Me.address_label.Text = "http://www.vendor.example"
        '
        'company
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 50)
        Me.Controls.Add(Me.address_label)
        Me.Name = "company"
        Me.Text = "Company"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents address_label As System.Windows.Forms.Label
End Class
End Namespace
