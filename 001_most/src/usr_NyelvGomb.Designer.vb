<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_NyelvGomb
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmd_Nyelvek = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmd_Nyelvek
        '
        Me.cmd_Nyelvek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmd_Nyelvek.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.cmd_Nyelvek.Location = New System.Drawing.Point(0, 0)
        Me.cmd_Nyelvek.Name = "cmd_Nyelvek"
        Me.cmd_Nyelvek.Size = New System.Drawing.Size(24, 24)
        Me.cmd_Nyelvek.TabIndex = 0
        Me.cmd_Nyelvek.Text = "Ny"
        Me.ToolTip1.SetToolTip(Me.cmd_Nyelvek, "Szöveg megadása idegen nyelveken.")
        Me.cmd_Nyelvek.UseVisualStyleBackColor = True
        '
        'usr_NyelvGomb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Nyelvek)
        Me.Name = "usr_NyelvGomb"
        Me.Size = New System.Drawing.Size(24, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Nyelvek As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
