<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Robot_Beallitas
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_EmailSzerverNeve = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_EmailSzerverPort = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_EmailSzerverUser = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_EmailSzerverPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nud_OlvasasiGyakorisagPercben = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_ErtesitesiEmailCim = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_EmailSzerverPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OlvasasiGyakorisagPercben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_EmailSzerverNeve)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nud_EmailSzerverPort)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_EmailSzerverUser)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_EmailSzerverPassword)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nud_OlvasasiGyakorisagPercben)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 188)
        Me.GroupBox1.Text = "Bejövő email (POP3, SSL)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Szerver neve vagy IP címe:"
        '
        'txt_EmailSzerverNeve
        '
        Me.txt_EmailSzerverNeve.Location = New System.Drawing.Point(16, 40)
        Me.txt_EmailSzerverNeve.Name = "txt_EmailSzerverNeve"
        Me.txt_EmailSzerverNeve.Size = New System.Drawing.Size(340, 20)
        Me.txt_EmailSzerverNeve.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(372, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Port:"
        '
        'nud_EmailSzerverPort
        '
        Me.nud_EmailSzerverPort.Location = New System.Drawing.Point(372, 40)
        Me.nud_EmailSzerverPort.Name = "nud_EmailSzerverPort"
        Me.nud_EmailSzerverPort.Size = New System.Drawing.Size(100, 20)
        Me.nud_EmailSzerverPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nud_EmailSzerverPort.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Felhasználó:"
        '
        'txt_EmailSzerverUser
        '
        Me.txt_EmailSzerverUser.Location = New System.Drawing.Point(16, 84)
        Me.txt_EmailSzerverUser.Name = "txt_EmailSzerverUser"
        Me.txt_EmailSzerverUser.Size = New System.Drawing.Size(216, 20)
        Me.txt_EmailSzerverUser.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(248, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 13)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Jelszó:"
        '
        'txt_EmailSzerverPassword
        '
        Me.txt_EmailSzerverPassword.Location = New System.Drawing.Point(248, 84)
        Me.txt_EmailSzerverPassword.Name = "txt_EmailSzerverPassword"
        Me.txt_EmailSzerverPassword.Size = New System.Drawing.Size(224, 20)
        Me.txt_EmailSzerverPassword.TabIndex = 3
        Me.txt_EmailSzerverPassword.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 13)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Emailek olvasásának gyakorisága (perc, 0: kikapcsolva):"
        '
        'nud_OlvasasiGyakorisagPercben
        '
        Me.nud_OlvasasiGyakorisagPercben.Location = New System.Drawing.Point(16, 132)
        Me.nud_OlvasasiGyakorisagPercben.Name = "nud_OlvasasiGyakorisagPercben"
        Me.nud_OlvasasiGyakorisagPercben.Size = New System.Drawing.Size(100, 20)
        Me.nud_OlvasasiGyakorisagPercben.Maximum = New Decimal(New Integer() {10080, 0, 0, 0})
        Me.nud_OlvasasiGyakorisagPercben.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(496, 64)
        Me.GroupBox2.Text = "Rendelések felolvasása (PRITEFEN)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(300, 13)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Futtatás gyakorisága (perc, 0: kikapcsolva):"
        '
        'nud_Rendelések_felolvasása_PRITEFEN_futtatasa
        '
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa.Location = New System.Drawing.Point(320, 24)
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa.Name = "nud_Rendelések_felolvasása_PRITEFEN_futtatasa"
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa.Size = New System.Drawing.Size(100, 20)
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa.Maximum = New Decimal(New Integer() {10080, 0, 0, 0})
        Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 284)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(300, 13)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Text = "Értesítési email cím (hibák, hibás emailek):"
        '
        'txt_ErtesitesiEmailCim
        '
        Me.txt_ErtesitesiEmailCim.Location = New System.Drawing.Point(12, 300)
        Me.txt_ErtesitesiEmailCim.Name = "txt_ErtesitesiEmailCim"
        Me.txt_ErtesitesiEmailCim.Size = New System.Drawing.Size(496, 20)
        Me.txt_ErtesitesiEmailCim.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_ErtesitesiEmailCim, "Ide küldi a robot a feldolgozhatatlan emaileket és a feladatok hibaüzeneteit. Kötelező.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(244, 380)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(380, 380)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 3
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_Robot_Beallitas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.CancelButton = Me.cmd_Megsem
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 440)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.txt_ErtesitesiEmailCim)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_Robot_Beallitas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Robot beállítása"
        CType(Me.nud_EmailSzerverPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OlvasasiGyakorisagPercben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Rendelések_felolvasása_PRITEFEN_futtatasa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_EmailSzerverNeve As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents nud_EmailSzerverPort As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_EmailSzerverUser As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_EmailSzerverPassword As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents nud_OlvasasiGyakorisagPercben As NumericUpDown
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents nud_Rendelések_felolvasása_PRITEFEN_futtatasa As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_ErtesitesiEmailCim As TextBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
