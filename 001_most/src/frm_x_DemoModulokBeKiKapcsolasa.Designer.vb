<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_DemoModulokBeKiKapcsolasa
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
        Me.lbl_Leiras = New System.Windows.Forms.Label()
        Me.chklst_Modulok = New System.Windows.Forms.CheckedListBox()
        Me.lnk_Mind = New System.Windows.Forms.LinkLabel()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lbl_Leiras
        '
        Me.lbl_Leiras.Location = New System.Drawing.Point(16, 12)
        Me.lbl_Leiras.Name = "lbl_Leiras"
        Me.lbl_Leiras.Size = New System.Drawing.Size(488, 44)
        Me.lbl_Leiras.Text = "A bemutató változatban kipróbálhatja a program moduljait. Jelölje be azokat a modulokat, amelyekkel dolgozni szeretne; a beállítás később a Fájl menüben módosítható."
        '
        'chklst_Modulok
        '
        Me.chklst_Modulok.Location = New System.Drawing.Point(16, 60)
        Me.chklst_Modulok.Name = "chklst_Modulok"
        Me.chklst_Modulok.Size = New System.Drawing.Size(488, 324)
        Me.chklst_Modulok.CheckOnClick = True
        Me.chklst_Modulok.FormattingEnabled = True
        Me.chklst_Modulok.TabIndex = 0
        '
        'lnk_Mind
        '
        Me.lnk_Mind.Location = New System.Drawing.Point(16, 392)
        Me.lnk_Mind.Name = "lnk_Mind"
        Me.lnk_Mind.Size = New System.Drawing.Size(120, 13)
        Me.lnk_Mind.AutoSize = True
        Me.lnk_Mind.TabIndex = 1
        Me.lnk_Mind.Text = "Mindet bekapcsolja"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(240, 410)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(376, 410)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'frm_x_DemoModulokBeKiKapcsolasa
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.CancelButton = Me.cmd_Megsem
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 470)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.lnk_Mind)
        Me.Controls.Add(Me.chklst_Modulok)
        Me.Controls.Add(Me.lbl_Leiras)
        Me.Name = "frm_x_DemoModulokBeKiKapcsolasa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Szükséges modulok be- és kikapcsolása (bemutató változat)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Leiras As Label
    Friend WithEvents chklst_Modulok As CheckedListBox
    Friend WithEvents lnk_Mind As LinkLabel
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
