<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_x_SzovegMutat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_SzovegMutat))
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.Usr_TextMgjelenito1 = New most.usr_TextMgjelenito()
        Me.SuspendLayout()
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 551)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 19
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'Usr_TextMgjelenito1
        '
        Me.Usr_TextMgjelenito1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_TextMgjelenito1.Location = New System.Drawing.Point(12, 12)
        Me.Usr_TextMgjelenito1.Name = "Usr_TextMgjelenito1"
        Me.Usr_TextMgjelenito1.Size = New System.Drawing.Size(969, 533)
        Me.Usr_TextMgjelenito1.TabIndex = 20
        '
        'frm_x_SzovegMutat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(993, 627)
        Me.Controls.Add(Me.Usr_TextMgjelenito1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_x_SzovegMutat"
        Me.Text = "frm_x_SzovegMutat"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tmr_Load As Timer
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Usr_TextMgjelenito1 As usr_TextMgjelenito
End Class
