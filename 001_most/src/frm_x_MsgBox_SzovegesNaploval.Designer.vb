<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_MsgBox_SzovegesNaploval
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
        Me.Usr_TextMgjelenito1 = New most.usr_TextMgjelenito()
        Me.cmd_Ok = New System.Windows.Forms.Button()
        Me.txt_Uzenet = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Usr_TextMgjelenito1
        '
        Me.Usr_TextMgjelenito1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_TextMgjelenito1.Location = New System.Drawing.Point(8, 104)
        Me.Usr_TextMgjelenito1.Name = "Usr_TextMgjelenito1"
        Me.Usr_TextMgjelenito1.Size = New System.Drawing.Size(802, 282)
        Me.Usr_TextMgjelenito1.TabIndex = 0
        '
        'cmd_Ok
        '
        Me.cmd_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Ok.Location = New System.Drawing.Point(674, 394)
        Me.cmd_Ok.Name = "cmd_Ok"
        Me.cmd_Ok.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Ok.TabIndex = 1
        Me.cmd_Ok.Text = "Bezár"
        Me.cmd_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmd_Ok.UseVisualStyleBackColor = True
        '
        'txt_Uzenet
        '
        Me.txt_Uzenet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Uzenet.Location = New System.Drawing.Point(8, 8)
        Me.txt_Uzenet.Multiline = True
        Me.txt_Uzenet.Name = "txt_Uzenet"
        Me.txt_Uzenet.ReadOnly = True
        Me.txt_Uzenet.Size = New System.Drawing.Size(800, 88)
        Me.txt_Uzenet.TabIndex = 2
        '
        'frm_x_MsgBox_SzovegesNaploval
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.cmd_Ok
        Me.CancelButton = Me.cmd_Ok
        Me.ClientSize = New System.Drawing.Size(818, 452)
        Me.Controls.Add(Me.txt_Uzenet)
        Me.Controls.Add(Me.cmd_Ok)
        Me.Controls.Add(Me.Usr_TextMgjelenito1)
        Me.Name = "frm_x_MsgBox_SzovegesNaploval"
        Me.Text = "frm_x_MsgBox_SzovegesNaploval"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Usr_TextMgjelenito1 As usr_TextMgjelenito
    Friend WithEvents cmd_Ok As Button
    Friend WithEvents txt_Uzenet As TextBox
End Class
