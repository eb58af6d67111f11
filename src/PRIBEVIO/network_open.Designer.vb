Namespace PRIBEVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class network_open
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.path_box = New System.Windows.Forms.TextBox
        Me.save_btn = New System.Windows.Forms.Button
        Me.close_btn = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(476, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "To use the database on this computer JUST LEAVE THE FIELD BLANK AND PRESS SAVE, RE" & _
            "START THE PROGRAM.  If you want to connect to a remote database, on the other co" & _
            "mputer then type in the path below."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(426, 36)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Path to the database for example: h:\program_files\flower_shop_software\database1." & _
            "mdb"
        '
        'path_box
        '
        Me.path_box.Location = New System.Drawing.Point(12, 120)
        Me.path_box.Name = "path_box"
        Me.path_box.Size = New System.Drawing.Size(476, 20)
        Me.path_box.TabIndex = 2
        '
        'save_btn
        '
        Me.save_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save_btn.Location = New System.Drawing.Point(13, 146)
        Me.save_btn.Name = "save_btn"
        Me.save_btn.Size = New System.Drawing.Size(93, 23)
        Me.save_btn.TabIndex = 3
        Me.save_btn.Text = "Save"
        '
        'close_btn
        '
        Me.close_btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.close_btn.Location = New System.Drawing.Point(396, 146)
        Me.close_btn.Name = "close_btn"
        Me.close_btn.Size = New System.Drawing.Size(92, 23)
        Me.close_btn.TabIndex = 4
        Me.close_btn.Text = "Close"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(477, 35)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "It would be better if you could map the remote location to one of the letters for" & _
            " example z: or y: and just have y:\program_location\"
        '
        'network_open
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 175)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.close_btn)
        Me.Controls.Add(Me.save_btn)
        Me.Controls.Add(Me.path_box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "network_open"
        Me.Text = "Network Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents path_box As System.Windows.Forms.TextBox
    Friend WithEvents save_btn As System.Windows.Forms.Button
    Friend WithEvents close_btn As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
