<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_UjVerzioEllenorzeseEsFrissites_2017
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_UjVerzioEllenorzeseEsFrissites_2017))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_KiadasDatumSzerintVanUjabb = New System.Windows.Forms.Label()
        Me.lnk_ValtozasokListaja = New System.Windows.Forms.LinkLabel()
        Me.lbl_Byte = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.lbl_Statusz = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(658, 302)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_KiadasDatumSzerintVanUjabb)
        Me.TabPage1.Controls.Add(Me.lnk_ValtozasokListaja)
        Me.TabPage1.Controls.Add(Me.lbl_Byte)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Controls.Add(Me.lbl_Statusz)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(650, 276)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_KiadasDatumSzerintVanUjabb
        '
        Me.lbl_KiadasDatumSzerintVanUjabb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_KiadasDatumSzerintVanUjabb.Location = New System.Drawing.Point(24, 40)
        Me.lbl_KiadasDatumSzerintVanUjabb.Name = "lbl_KiadasDatumSzerintVanUjabb"
        Me.lbl_KiadasDatumSzerintVanUjabb.Size = New System.Drawing.Size(600, 31)
        Me.lbl_KiadasDatumSzerintVanUjabb.TabIndex = 34
        Me.lbl_KiadasDatumSzerintVanUjabb.Text = "lbl_KiadasDatumSzerintVanUjabb"
        '
        'lnk_ValtozasokListaja
        '
        Me.lnk_ValtozasokListaja.AutoSize = True
        Me.lnk_ValtozasokListaja.BackColor = System.Drawing.Color.Transparent
        Me.lnk_ValtozasokListaja.Location = New System.Drawing.Point(24, 152)
        Me.lnk_ValtozasokListaja.Name = "lnk_ValtozasokListaja"
        Me.lnk_ValtozasokListaja.Size = New System.Drawing.Size(88, 13)
        Me.lnk_ValtozasokListaja.TabIndex = 33
        Me.lnk_ValtozasokListaja.TabStop = True
        Me.lnk_ValtozasokListaja.Text = "Változások listája"
        '
        'lbl_Byte
        '
        Me.lbl_Byte.AutoSize = True
        Me.lbl_Byte.Location = New System.Drawing.Point(24, 80)
        Me.lbl_Byte.Name = "lbl_Byte"
        Me.lbl_Byte.Size = New System.Drawing.Size(44, 13)
        Me.lbl_Byte.TabIndex = 16
        Me.lbl_Byte.Text = "lbl_Byte"
        Me.lbl_Byte.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 96)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(600, 24)
        Me.ProgressBar1.TabIndex = 15
        Me.ProgressBar1.Visible = False
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(3, 192)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(644, 81)
        Me.Usr_InfoText1.Szoveg = "A frissítés nem érinti az adatokat, frissítés után az új szoftverrel éri el azokat" &
    ". Szükséges idő maximum 2 perc."
        Me.Usr_InfoText1.TabIndex = 14
        '
        'lbl_Statusz
        '
        Me.lbl_Statusz.AutoSize = True
        Me.lbl_Statusz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Statusz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Statusz.Location = New System.Drawing.Point(24, 14)
        Me.lbl_Statusz.Name = "lbl_Statusz"
        Me.lbl_Statusz.Size = New System.Drawing.Size(280, 16)
        Me.lbl_Statusz.TabIndex = 13
        Me.lbl_Statusz.Text = "Ellenőrzés folyamatban, kérem várjon..."
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(394, 366)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "ESC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(530, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(394, 318)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 32
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Enabled = False
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(530, 318)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 33
        Me.cmd_Rendben.Text = "Frissítés"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'frm_F_UjVerzioEllenorzeseEsFrissites_2017
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 392)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_UjVerzioEllenorzeseEsFrissites_2017"
        Me.Text = "frm_F_UjVerzioEllenorzeseEsFrissites_2017"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents Usr_InfoText1 As usr_InfoText
    Friend WithEvents lbl_Statusz As System.Windows.Forms.Label
    Friend WithEvents lbl_Byte As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lnk_ValtozasokListaja As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_KiadasDatumSzerintVanUjabb As System.Windows.Forms.Label
End Class
