<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Main_ErtesitesekBeallitasa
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem = New System.Windows.Forms.CheckBox()
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem = New System.Windows.Forms.CheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(528, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "ESC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(664, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "ENTER"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(528, 308)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 46
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(664, 308)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 47
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'chk_BefizetetlenKimenőSzámlákToolStripMenuItem
        '
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.AutoSize = True
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Location = New System.Drawing.Point(24, 48)
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Name = "chk_BefizetetlenKimenőSzámlákToolStripMenuItem"
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Size = New System.Drawing.Size(245, 17)
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.TabIndex = 0
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Text = "BefizetetlenKimenőSzámlákToolStripMenuItem"
        Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.UseVisualStyleBackColor = True
        '
        'chk_NemBevételezettBejövőSzámlákToolStripMenuItem
        '
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.AutoSize = True
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.Location = New System.Drawing.Point(24, 88)
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.Name = "chk_NemBevételezettBejövőSzámlákToolStripMenuItem"
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.Size = New System.Drawing.Size(269, 17)
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.TabIndex = 1
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.Text = "NemBevételezettBejövőSzámlákToolStripMenuItem"
        Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(362, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Csak a bejelölt értesítések jelennek meg üzenetben programba belépéskor."
        '
        'chk_KifizetetlenBejövőSzámlákToolStripMenuItem
        '
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.AutoSize = True
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.Location = New System.Drawing.Point(24, 112)
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.Name = "chk_KifizetetlenBejövőSzámlákToolStripMenuItem"
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.Size = New System.Drawing.Size(239, 17)
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.TabIndex = 3
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.Text = "KifizetetlenBejövőSzámlákToolStripMenuItem"
        Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 292)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem)
        Me.TabPage1.Controls.Add(Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.chk_BefizetetlenKimenőSzámlákToolStripMenuItem)
        Me.TabPage1.Controls.Add(Me.chk_NemBevételezettBejövőSzámlákToolStripMenuItem)
        Me.TabPage1.Controls.Add(Me.chk_KifizetetlenBejövőSzámlákToolStripMenuItem)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 266)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk_ElektronikusSzámlaEgyenlegToolStripMenuItem
        '
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.AutoSize = True
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.Location = New System.Drawing.Point(24, 144)
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.Name = "chk_ElektronikusSzámlaEgyenlegToolStripMenuItem"
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.Size = New System.Drawing.Size(251, 17)
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.TabIndex = 4
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.Text = "ElektronikusSzámlaEgyenlegToolStripMenuItem"
        Me.chk_ElektronikusSzámlaEgyenlegToolStripMenuItem.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chk_LejártHatáridejűTermékAPolconToolStripMenuItem
        '
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.AutoSize = True
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.Location = New System.Drawing.Point(24, 184)
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.Name = "chk_LejártHatáridejűTermékAPolconToolStripMenuItem"
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.Size = New System.Drawing.Size(265, 17)
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.TabIndex = 5
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.Text = "LejártHatáridejűTermékAPolconToolStripMenuItem"
        Me.chk_LejártHatáridejűTermékAPolconToolStripMenuItem.UseVisualStyleBackColor = True
        '
        'frm_Main_ErtesitesekBeallitasa
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(800, 382)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_Main_ErtesitesekBeallitasa"
        Me.Text = "frm_Main_ErtesitesekBeallitasa"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents chk_BefizetetlenKimenőSzámlákToolStripMenuItem As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chk_NemBevételezettBejövőSzámlákToolStripMenuItem As CheckBox
    Friend WithEvents chk_KifizetetlenBejövőSzámlákToolStripMenuItem As CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents chk_ElektronikusSzámlaEgyenlegToolStripMenuItem As CheckBox
    Friend WithEvents chk_LejártHatáridejűTermékAPolconToolStripMenuItem As CheckBox
End Class
