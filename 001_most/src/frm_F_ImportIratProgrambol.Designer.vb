<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_ImportIratProgrambol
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_SqlUser = New System.Windows.Forms.TextBox()
        Me.lnk_AlapertelmezettSqljelszo = New System.Windows.Forms.LinkLabel()
        Me.chk_AmiNemElintezettAzMaLegyenElintezett = New System.Windows.Forms.CheckBox()
        Me.txt_IratJelszo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnk_SqlKapcsolodas = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chklst_Iktatokonyvek = New System.Windows.Forms.CheckedListBox()
        Me.txt_Password = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Database = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Server = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbl_IratDb = New System.Windows.Forms.Label()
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
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(499, 469)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txt_SqlUser)
        Me.TabPage1.Controls.Add(Me.lnk_AlapertelmezettSqljelszo)
        Me.TabPage1.Controls.Add(Me.chk_AmiNemElintezettAzMaLegyenElintezett)
        Me.TabPage1.Controls.Add(Me.txt_IratJelszo)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lnk_SqlKapcsolodas)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.chklst_Iktatokonyvek)
        Me.TabPage1.Controls.Add(Me.txt_Password)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txt_Database)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Server)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(491, 443)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "SQL felhaználó:"
        '
        'txt_SqlUser
        '
        Me.txt_SqlUser.Location = New System.Drawing.Point(24, 136)
        Me.txt_SqlUser.Name = "txt_SqlUser"
        Me.txt_SqlUser.Size = New System.Drawing.Size(288, 20)
        Me.txt_SqlUser.TabIndex = 14
        Me.txt_SqlUser.Text = "sa"
        '
        'lnk_AlapertelmezettSqljelszo
        '
        Me.lnk_AlapertelmezettSqljelszo.AutoSize = True
        Me.lnk_AlapertelmezettSqljelszo.Location = New System.Drawing.Point(144, 168)
        Me.lnk_AlapertelmezettSqljelszo.Name = "lnk_AlapertelmezettSqljelszo"
        Me.lnk_AlapertelmezettSqljelszo.Size = New System.Drawing.Size(79, 13)
        Me.lnk_AlapertelmezettSqljelszo.TabIndex = 13
        Me.lnk_AlapertelmezettSqljelszo.TabStop = True
        Me.lnk_AlapertelmezettSqljelszo.Text = "Alapértelmezett"
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettSqljelszo, "A ZaldaVik iRAT alapértelmezett SQL jelszavával próbálja.")
        '
        'chk_AmiNemElintezettAzMaLegyenElintezett
        '
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.AutoSize = True
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.Checked = True
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.Location = New System.Drawing.Point(24, 408)
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.Name = "chk_AmiNemElintezettAzMaLegyenElintezett"
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.Size = New System.Drawing.Size(310, 17)
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.TabIndex = 12
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.Text = "Minden ami nem elintézett, az a mai nappal legyen elintézett."
        Me.chk_AmiNemElintezettAzMaLegyenElintezett.UseVisualStyleBackColor = True
        '
        'txt_IratJelszo
        '
        Me.txt_IratJelszo.Location = New System.Drawing.Point(24, 232)
        Me.txt_IratJelszo.Name = "txt_IratJelszo"
        Me.txt_IratJelszo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_IratJelszo.Size = New System.Drawing.Size(288, 20)
        Me.txt_IratJelszo.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(267, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Rendszergazda jelszava az iRAT programban:"
        '
        'lnk_SqlKapcsolodas
        '
        Me.lnk_SqlKapcsolodas.AutoSize = True
        Me.lnk_SqlKapcsolodas.Location = New System.Drawing.Point(24, 264)
        Me.lnk_SqlKapcsolodas.Name = "lnk_SqlKapcsolodas"
        Me.lnk_SqlKapcsolodas.Size = New System.Drawing.Size(68, 13)
        Me.lnk_SqlKapcsolodas.TabIndex = 8
        Me.lnk_SqlKapcsolodas.TabStop = True
        Me.lnk_SqlKapcsolodas.Text = "Kapcsolódás"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Iktatókönyvek átvétele:"
        '
        'chklst_Iktatokonyvek
        '
        Me.chklst_Iktatokonyvek.FormattingEnabled = True
        Me.chklst_Iktatokonyvek.Location = New System.Drawing.Point(24, 320)
        Me.chklst_Iktatokonyvek.Name = "chklst_Iktatokonyvek"
        Me.chklst_Iktatokonyvek.Size = New System.Drawing.Size(280, 79)
        Me.chklst_Iktatokonyvek.TabIndex = 6
        '
        'txt_Password
        '
        Me.txt_Password.Location = New System.Drawing.Point(24, 184)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Size = New System.Drawing.Size(288, 20)
        Me.txt_Password.TabIndex = 5
        Me.txt_Password.Text = "<IRAT_DEFAULT_SQL_PASSWORD>"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "SQL szerver jelszó:"
        '
        'txt_Database
        '
        Me.txt_Database.Location = New System.Drawing.Point(24, 88)
        Me.txt_Database.Name = "txt_Database"
        Me.txt_Database.Size = New System.Drawing.Size(288, 20)
        Me.txt_Database.TabIndex = 3
        Me.txt_Database.Text = "iRAT"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Adatbázis:"
        '
        'txt_Server
        '
        Me.txt_Server.Location = New System.Drawing.Point(24, 40)
        Me.txt_Server.Name = "txt_Server"
        Me.txt_Server.Size = New System.Drawing.Size(288, 20)
        Me.txt_Server.TabIndex = 1
        Me.txt_Server.Text = "127.0.0.1\ZALDAVIK_IRAT"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "iRAT MS SQL szerver neve:"
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(251, 583)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "ESC"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(387, 583)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "ENTER"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(251, 535)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(384, 536)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 35
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 501)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(496, 24)
        Me.ProgressBar1.TabIndex = 38
        '
        'lbl_IratDb
        '
        Me.lbl_IratDb.Location = New System.Drawing.Point(16, 528)
        Me.lbl_IratDb.Name = "lbl_IratDb"
        Me.lbl_IratDb.Size = New System.Drawing.Size(200, 16)
        Me.lbl_IratDb.TabIndex = 39
        Me.lbl_IratDb.Text = "..."
        '
        'frm_F_ImportIratProgrambol
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(531, 608)
        Me.Controls.Add(Me.lbl_IratDb)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_ImportIratProgrambol"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_F_ImportIratProgrambol"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txt_Server As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Database As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnk_SqlKapcsolodas As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chklst_Iktatokonyvek As System.Windows.Forms.CheckedListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txt_IratJelszo As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents chk_AmiNemElintezettAzMaLegyenElintezett As CheckBox
    Friend WithEvents lnk_AlapertelmezettSqljelszo As LinkLabel
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_SqlUser As TextBox
    Friend WithEvents lbl_IratDb As Label
End Class
