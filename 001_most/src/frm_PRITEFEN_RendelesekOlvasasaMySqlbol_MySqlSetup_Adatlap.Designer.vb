<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap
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
        Me.txt_PRITEFEN_MySql_Szerver = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_PRITEFEN_MySql_Port = New System.Windows.Forms.NumericUpDown()
        Me.txt_PRITEFEN_MySql_Felhasznalo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_PRITEFEN_MySql_Jelszo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_Rendben = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txt_PRITEFEN_MySql_Adatbazis = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnk_Ellenorzes = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_PRITEFEN_MySql_Port, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lnk_Ellenorzes)
        Me.GroupBox1.Controls.Add(Me.txt_PRITEFEN_MySql_Adatbazis)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_PRITEFEN_MySql_Jelszo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_PRITEFEN_MySql_Felhasznalo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nud_PRITEFEN_MySql_Port)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_PRITEFEN_MySql_Szerver)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(784, 334)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Szerver neve vagy IP címe:"
        '
        'txt_PRITEFEN_MySql_Szerver
        '
        Me.txt_PRITEFEN_MySql_Szerver.Location = New System.Drawing.Point(24, 48)
        Me.txt_PRITEFEN_MySql_Szerver.Name = "txt_PRITEFEN_MySql_Szerver"
        Me.txt_PRITEFEN_MySql_Szerver.Size = New System.Drawing.Size(304, 20)
        Me.txt_PRITEFEN_MySql_Szerver.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Port:"
        '
        'nud_PRITEFEN_MySql_Port
        '
        Me.nud_PRITEFEN_MySql_Port.Location = New System.Drawing.Point(24, 96)
        Me.nud_PRITEFEN_MySql_Port.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_PRITEFEN_MySql_Port.Name = "nud_PRITEFEN_MySql_Port"
        Me.nud_PRITEFEN_MySql_Port.Size = New System.Drawing.Size(304, 20)
        Me.nud_PRITEFEN_MySql_Port.TabIndex = 3
        '
        'txt_PRITEFEN_MySql_Felhasznalo
        '
        Me.txt_PRITEFEN_MySql_Felhasznalo.Location = New System.Drawing.Point(24, 192)
        Me.txt_PRITEFEN_MySql_Felhasznalo.Name = "txt_PRITEFEN_MySql_Felhasznalo"
        Me.txt_PRITEFEN_MySql_Felhasznalo.Size = New System.Drawing.Size(304, 20)
        Me.txt_PRITEFEN_MySql_Felhasznalo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Felhasználó:"
        '
        'txt_PRITEFEN_MySql_Jelszo
        '
        Me.txt_PRITEFEN_MySql_Jelszo.Location = New System.Drawing.Point(24, 240)
        Me.txt_PRITEFEN_MySql_Jelszo.Name = "txt_PRITEFEN_MySql_Jelszo"
        Me.txt_PRITEFEN_MySql_Jelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_PRITEFEN_MySql_Jelszo.Size = New System.Drawing.Size(304, 20)
        Me.txt_PRITEFEN_MySql_Jelszo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Jelszó:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(528, 398)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "ESC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Rendben
        '
        Me.lbl_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Rendben.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Rendben.ForeColor = System.Drawing.Color.Green
        Me.lbl_Rendben.Location = New System.Drawing.Point(664, 398)
        Me.lbl_Rendben.Name = "lbl_Rendben"
        Me.lbl_Rendben.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Rendben.TabIndex = 40
        Me.lbl_Rendben.Text = "ENTER"
        Me.lbl_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(528, 350)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 38
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(664, 350)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 39
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txt_PRITEFEN_MySql_Adatbazis
        '
        Me.txt_PRITEFEN_MySql_Adatbazis.Location = New System.Drawing.Point(24, 144)
        Me.txt_PRITEFEN_MySql_Adatbazis.Name = "txt_PRITEFEN_MySql_Adatbazis"
        Me.txt_PRITEFEN_MySql_Adatbazis.Size = New System.Drawing.Size(304, 20)
        Me.txt_PRITEFEN_MySql_Adatbazis.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Adatbázis:"
        '
        'lnk_Ellenorzes
        '
        Me.lnk_Ellenorzes.AutoSize = True
        Me.lnk_Ellenorzes.Location = New System.Drawing.Point(24, 288)
        Me.lnk_Ellenorzes.Name = "lnk_Ellenorzes"
        Me.lnk_Ellenorzes.Size = New System.Drawing.Size(124, 13)
        Me.lnk_Ellenorzes.TabIndex = 10
        Me.lnk_Ellenorzes.TabStop = True
        Me.lnk_Ellenorzes.Text = "Kapcsolódás ellenőrzése"
        '
        'frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(800, 424)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap"
        Me.ShowInTaskbar = False
        Me.Text = "frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_PRITEFEN_MySql_Port, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_PRITEFEN_MySql_Jelszo As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_PRITEFEN_MySql_Felhasznalo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents nud_PRITEFEN_MySql_Port As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_PRITEFEN_MySql_Szerver As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbl_Rendben As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents txt_PRITEFEN_MySql_Adatbazis As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lnk_Ellenorzes As LinkLabel
End Class
