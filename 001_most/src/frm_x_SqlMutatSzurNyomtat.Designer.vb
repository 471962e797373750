<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_SqlMutatSzurNyomtat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmd_Nyomtat = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 16)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(900, 440)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.cmd_Nyomtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtat.Location = New System.Drawing.Point(651, 468)
        Me.cmd_Nyomtat.Name = "cmd_Nyomtat"
        Me.cmd_Nyomtat.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Nyomtat.TabIndex = 1
        Me.cmd_Nyomtat.Text = "Nyomtatás"
        Me.cmd_Nyomtat.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Nyomtat, "A lista nyomtatása a táblázatban beállított szűréssel.")
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(787, 468)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(932, 528)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.cmd_Nyomtat)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Name = "frm_x_SqlMutatSzurNyomtat"
        Me.Text = "Lista"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents cmd_Nyomtat As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
