<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_f_FelhobeMentesBeallitasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_f_FelhobeMentesBeallitasa))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_Meret = New System.Windows.Forms.Label()
        Me.lbl_utolsoMentesInfo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_jelszo2 = New System.Windows.Forms.TextBox()
        Me.txt_jelszo1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk_FelhobeMentesFunkcioBekapcsolasa = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_MentesMost = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.lbl_Meret)
        Me.GroupBox1.Controls.Add(Me.lbl_utolsoMentesInfo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_jelszo2)
        Me.GroupBox1.Controls.Add(Me.txt_jelszo1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chk_FelhobeMentesFunkcioBekapcsolasa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(587, 300)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(486, 270)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "backup.example"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "További informácció, webes felület nyitása.")
        '
        'lbl_Meret
        '
        Me.lbl_Meret.AutoSize = True
        Me.lbl_Meret.Location = New System.Drawing.Point(16, 245)
        Me.lbl_Meret.Name = "lbl_Meret"
        Me.lbl_Meret.Size = New System.Drawing.Size(65, 13)
        Me.lbl_Meret.TabIndex = 9
        Me.lbl_Meret.Text = "Méret: ? MB"
        '
        'lbl_utolsoMentesInfo
        '
        Me.lbl_utolsoMentesInfo.AutoSize = True
        Me.lbl_utolsoMentesInfo.Location = New System.Drawing.Point(16, 270)
        Me.lbl_utolsoMentesInfo.Name = "lbl_utolsoMentesInfo"
        Me.lbl_utolsoMentesInfo.Size = New System.Drawing.Size(172, 13)
        Me.lbl_utolsoMentesInfo.TabIndex = 8
        Me.lbl_utolsoMentesInfo.Text = "Utolsó mentés időpontja: (nem volt)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(513, 36)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "A jelszó ismerete nélkül az adatok nem visszatölthetőek, ezt a jelszót jól jegyez" &
    "ze meg! A titkosítás még a forrás számítógépen megtörténik, a feltöltés során má" &
    "r az adatok titkosítva vannak."
        '
        'txt_jelszo2
        '
        Me.txt_jelszo2.Location = New System.Drawing.Point(284, 164)
        Me.txt_jelszo2.MaxLength = 50
        Me.txt_jelszo2.Name = "txt_jelszo2"
        Me.txt_jelszo2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_jelszo2.Size = New System.Drawing.Size(245, 20)
        Me.txt_jelszo2.TabIndex = 6
        '
        'txt_jelszo1
        '
        Me.txt_jelszo1.Location = New System.Drawing.Point(19, 164)
        Me.txt_jelszo1.MaxLength = 50
        Me.txt_jelszo1.Name = "txt_jelszo1"
        Me.txt_jelszo1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_jelszo1.Size = New System.Drawing.Size(245, 20)
        Me.txt_jelszo1.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(281, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Jelszó megerősítése:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(217, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Titkosításhoz használt jelszó (nem kötelező):"
        '
        'chk_FelhobeMentesFunkcioBekapcsolasa
        '
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.AutoSize = True
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.Location = New System.Drawing.Point(19, 109)
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.Name = "chk_FelhobeMentesFunkcioBekapcsolasa"
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.Size = New System.Drawing.Size(211, 17)
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.TabIndex = 2
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.Text = "Felhőbe mentés funkció bekapcsolása."
        Me.chk_FelhobeMentesFunkcioBekapcsolasa.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(87, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 45)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(334, 378)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(470, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(334, 330)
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
        Me.cmd_Rendben.Location = New System.Drawing.Point(470, 330)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 39
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'cmd_MentesMost
        '
        Me.cmd_MentesMost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_MentesMost.Location = New System.Drawing.Point(12, 330)
        Me.cmd_MentesMost.Name = "cmd_MentesMost"
        Me.cmd_MentesMost.Size = New System.Drawing.Size(129, 48)
        Me.cmd_MentesMost.TabIndex = 42
        Me.cmd_MentesMost.Tag = "Label3"
        Me.cmd_MentesMost.Text = "Mentés most!"
        Me.ToolTip1.SetToolTip(Me.cmd_MentesMost, "Lokális adatbázis mentése felhőbe most.")
        Me.cmd_MentesMost.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 1
        '
        'frm_f_FelhobeMentesBeallitasa
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(611, 403)
        Me.Controls.Add(Me.cmd_MentesMost)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_f_FelhobeMentesBeallitasa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_f_FelhobeMentesBeallitasa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_FelhobeMentesFunkcioBekapcsolasa As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Meret As System.Windows.Forms.Label
    Friend WithEvents lbl_utolsoMentesInfo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_jelszo2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_jelszo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents cmd_MentesMost As System.Windows.Forms.Button
End Class
