<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_uh_SorszamAtiranyitasa_Adatlap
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_AtiranyitasraKivalasztottSorszam = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Szolgaltatas = New System.Windows.Forms.ComboBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Átirányításra kiválasztott sorszám:"
        '
        'txt_AtiranyitasraKivalasztottSorszam
        '
        Me.txt_AtiranyitasraKivalasztottSorszam.Location = New System.Drawing.Point(16, 36)
        Me.txt_AtiranyitasraKivalasztottSorszam.Name = "txt_AtiranyitasraKivalasztottSorszam"
        Me.txt_AtiranyitasraKivalasztottSorszam.Size = New System.Drawing.Size(120, 30)
        Me.txt_AtiranyitasraKivalasztottSorszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_AtiranyitasraKivalasztottSorszam.ReadOnly = True
        Me.txt_AtiranyitasraKivalasztottSorszam.TabStop = False
        Me.txt_AtiranyitasraKivalasztottSorszam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Átirányítás erre a szolgáltatásra:"
        '
        'cmb_Szolgaltatas
        '
        Me.cmb_Szolgaltatas.Location = New System.Drawing.Point(16, 100)
        Me.cmb_Szolgaltatas.Name = "cmb_Szolgaltatas"
        Me.cmb_Szolgaltatas.Size = New System.Drawing.Size(440, 21)
        Me.cmb_Szolgaltatas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Szolgaltatas.FormattingEnabled = True
        Me.cmb_Szolgaltatas.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Szolgaltatas, "A sorszám ennek a szolgáltatásnak a várakozói közé kerül.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(192, 160)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(328, 160)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 1
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_uh_SorszamAtiranyitasa_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.CancelButton = Me.cmd_Megsem
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 230)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmb_Szolgaltatas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_AtiranyitasraKivalasztottSorszam)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm_uh_SorszamAtiranyitasa_Adatlap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sorszám átirányítása"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txt_AtiranyitasraKivalasztottSorszam As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Szolgaltatas As ComboBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
