<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_MsgBoxNegyzettel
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
        Me.cmd_Igen = New System.Windows.Forms.Button()
        Me.cmd_Nem = New System.Windows.Forms.Button()
        Me.chk_Negyzet = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'cmd_Igen
        '
        Me.cmd_Igen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Igen.Location = New System.Drawing.Point(576, 286)
        Me.cmd_Igen.Name = "cmd_Igen"
        Me.cmd_Igen.Size = New System.Drawing.Size(120, 40)
        Me.cmd_Igen.TabIndex = 0
        Me.cmd_Igen.Text = "Igen"
        Me.cmd_Igen.UseVisualStyleBackColor = True
        '
        'cmd_Nem
        '
        Me.cmd_Nem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nem.Location = New System.Drawing.Point(448, 286)
        Me.cmd_Nem.Name = "cmd_Nem"
        Me.cmd_Nem.Size = New System.Drawing.Size(120, 40)
        Me.cmd_Nem.TabIndex = 1
        Me.cmd_Nem.Text = "Nem"
        Me.cmd_Nem.UseVisualStyleBackColor = True
        '
        'chk_Negyzet
        '
        Me.chk_Negyzet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_Negyzet.AutoSize = True
        Me.chk_Negyzet.Location = New System.Drawing.Point(16, 297)
        Me.chk_Negyzet.Name = "chk_Negyzet"
        Me.chk_Negyzet.Size = New System.Drawing.Size(117, 17)
        Me.chk_Negyzet.TabIndex = 4
        Me.chk_Negyzet.Text = "Négyzet szövege..."
        Me.chk_Negyzet.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(16, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(680, 257)
        Me.RichTextBox1.TabIndex = 5
        Me.RichTextBox1.Text = ""
        '
        'frm_x_MsgBoxNegyzettel
        '
        Me.AcceptButton = Me.cmd_Igen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.cmd_Nem
        Me.ClientSize = New System.Drawing.Size(712, 339)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.chk_Negyzet)
        Me.Controls.Add(Me.cmd_Nem)
        Me.Controls.Add(Me.cmd_Igen)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_MsgBoxNegyzettel"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_x_MsgBoxNegyzettel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Igen As Button
    Friend WithEvents cmd_Nem As Button
    Friend WithEvents chk_Negyzet As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents RichTextBox1 As RichTextBox
End Class
