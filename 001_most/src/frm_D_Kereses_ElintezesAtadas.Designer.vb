<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_D_Kereses_ElintezesAtadas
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chk_EmailKuldese = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Feljegyzes = New System.Windows.Forms.TextBox()
        Me.cmb_FelhasznalonakAtadva = New System.Windows.Forms.ComboBox()
        Me.rdo_Atadva = New System.Windows.Forms.RadioButton()
        Me.rdo_Elintezve = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(606, 331)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk_EmailKuldese)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txt_Feljegyzes)
        Me.TabPage1.Controls.Add(Me.cmb_FelhasznalonakAtadva)
        Me.TabPage1.Controls.Add(Me.rdo_Atadva)
        Me.TabPage1.Controls.Add(Me.rdo_Elintezve)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(598, 305)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk_EmailKuldese
        '
        Me.chk_EmailKuldese.AutoSize = True
        Me.chk_EmailKuldese.Enabled = False
        Me.chk_EmailKuldese.Location = New System.Drawing.Point(40, 120)
        Me.chk_EmailKuldese.Name = "chk_EmailKuldese"
        Me.chk_EmailKuldese.Size = New System.Drawing.Size(233, 17)
        Me.chk_EmailKuldese.TabIndex = 3
        Me.chk_EmailKuldese.Text = "Email küldése a kiválasztott felhasználónak."
        Me.chk_EmailKuldese.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Feljegyzés:"
        '
        'txt_Feljegyzes
        '
        Me.txt_Feljegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Feljegyzes.Location = New System.Drawing.Point(24, 176)
        Me.txt_Feljegyzes.Multiline = True
        Me.txt_Feljegyzes.Name = "txt_Feljegyzes"
        Me.txt_Feljegyzes.Size = New System.Drawing.Size(552, 104)
        Me.txt_Feljegyzes.TabIndex = 4
        '
        'cmb_FelhasznalonakAtadva
        '
        Me.cmb_FelhasznalonakAtadva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FelhasznalonakAtadva.Enabled = False
        Me.cmb_FelhasznalonakAtadva.FormattingEnabled = True
        Me.cmb_FelhasznalonakAtadva.Location = New System.Drawing.Point(40, 88)
        Me.cmb_FelhasznalonakAtadva.Name = "cmb_FelhasznalonakAtadva"
        Me.cmb_FelhasznalonakAtadva.Size = New System.Drawing.Size(240, 21)
        Me.cmb_FelhasznalonakAtadva.TabIndex = 2
        '
        'rdo_Atadva
        '
        Me.rdo_Atadva.AutoSize = True
        Me.rdo_Atadva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rdo_Atadva.Location = New System.Drawing.Point(24, 56)
        Me.rdo_Atadva.Name = "rdo_Atadva"
        Me.rdo_Atadva.Size = New System.Drawing.Size(401, 17)
        Me.rdo_Atadva.TabIndex = 1
        Me.rdo_Atadva.Text = "A dokumentum részemről elintézve, további teendők szükségesek."
        Me.rdo_Atadva.UseVisualStyleBackColor = True
        '
        'rdo_Elintezve
        '
        Me.rdo_Elintezve.AutoSize = True
        Me.rdo_Elintezve.Checked = True
        Me.rdo_Elintezve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rdo_Elintezve.Location = New System.Drawing.Point(24, 24)
        Me.rdo_Elintezve.Name = "rdo_Elintezve"
        Me.rdo_Elintezve.Size = New System.Drawing.Size(311, 17)
        Me.rdo_Elintezve.TabIndex = 0
        Me.rdo_Elintezve.TabStop = True
        Me.rdo_Elintezve.Text = "Elintézve, nincs további teendő, végleges lezárás."
        Me.rdo_Elintezve.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(354, 417)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "ESC"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(490, 417)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "ENTER"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(354, 369)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(490, 369)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_D_Kereses_ElintezesAtadas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(633, 437)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_D_Kereses_ElintezesAtadas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_D_Kereses_ElintezesAtadas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents rdo_Elintezve As RadioButton
    Friend WithEvents rdo_Atadva As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_Feljegyzes As TextBox
    Friend WithEvents cmb_FelhasznalonakAtadva As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chk_EmailKuldese As CheckBox
End Class
