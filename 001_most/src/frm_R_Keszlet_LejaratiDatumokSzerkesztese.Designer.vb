<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Keszlet_LejaratiDatumokSzerkesztese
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
        Me.lbl_Tetel = New System.Windows.Forms.Label()
        Me.lbl_Osszesen = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New Global.most.usr_datagridview()
        Me.grp_Adatok = New System.Windows.Forms.GroupBox()
        Me.lbl_LejaratiDatum = New System.Windows.Forms.Label()
        Me.dtp_LejaratiDatum = New System.Windows.Forms.DateTimePicker()
        Me.lbl_LotSzam = New System.Windows.Forms.Label()
        Me.txt_LotSzam = New System.Windows.Forms.TextBox()
        Me.lbl_Mennyiseg = New System.Windows.Forms.Label()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.cmd_Bezaras = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Adatok.SuspendLayout()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Tetel
        '
        Me.lbl_Tetel.AutoSize = True
        Me.lbl_Tetel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Tetel.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Tetel.Name = "lbl_Tetel"
        Me.lbl_Tetel.TabIndex = 0
        Me.lbl_Tetel.Text = ""
        '
        'lbl_Osszesen
        '
        Me.lbl_Osszesen.AutoSize = True
        Me.lbl_Osszesen.Location = New System.Drawing.Point(12, 32)
        Me.lbl_Osszesen.Name = "lbl_Osszesen"
        Me.lbl_Osszesen.TabIndex = 1
        Me.lbl_Osszesen.Text = ""
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 56)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(676, 250)
        Me.Usr_datagridview1.TabIndex = 2
        '
        'grp_Adatok
        '
        Me.grp_Adatok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Adatok.Controls.Add(Me.lbl_LejaratiDatum)
        Me.grp_Adatok.Controls.Add(Me.dtp_LejaratiDatum)
        Me.grp_Adatok.Controls.Add(Me.lbl_LotSzam)
        Me.grp_Adatok.Controls.Add(Me.txt_LotSzam)
        Me.grp_Adatok.Controls.Add(Me.lbl_Mennyiseg)
        Me.grp_Adatok.Controls.Add(Me.nud_Mennyiseg)
        Me.grp_Adatok.TabStop = False
        Me.grp_Adatok.Location = New System.Drawing.Point(12, 316)
        Me.grp_Adatok.Name = "grp_Adatok"
        Me.grp_Adatok.Size = New System.Drawing.Size(520, 110)
        Me.grp_Adatok.TabIndex = 3
        Me.grp_Adatok.Text = "Kiválasztott sor"
        '
        'lbl_LejaratiDatum
        '
        Me.lbl_LejaratiDatum.AutoSize = True
        Me.lbl_LejaratiDatum.Location = New System.Drawing.Point(12, 24)
        Me.lbl_LejaratiDatum.Name = "lbl_LejaratiDatum"
        Me.lbl_LejaratiDatum.TabIndex = 4
        Me.lbl_LejaratiDatum.Text = "Lejárati dátum:"
        '
        'dtp_LejaratiDatum
        '
        Me.dtp_LejaratiDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_LejaratiDatum.Location = New System.Drawing.Point(130, 20)
        Me.dtp_LejaratiDatum.Name = "dtp_LejaratiDatum"
        Me.dtp_LejaratiDatum.Size = New System.Drawing.Size(130, 20)
        Me.dtp_LejaratiDatum.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dtp_LejaratiDatum, "Kikapcsolt jelölőnégyzet: nincs lejárati dátum (csak LOT szám).")
        '
        'lbl_LotSzam
        '
        Me.lbl_LotSzam.AutoSize = True
        Me.lbl_LotSzam.Location = New System.Drawing.Point(12, 52)
        Me.lbl_LotSzam.Name = "lbl_LotSzam"
        Me.lbl_LotSzam.TabIndex = 6
        Me.lbl_LotSzam.Text = "LOT szám:"
        '
        'txt_LotSzam
        '
        Me.txt_LotSzam.MaxLength = 50
        Me.txt_LotSzam.Location = New System.Drawing.Point(130, 48)
        Me.txt_LotSzam.Name = "txt_LotSzam"
        Me.txt_LotSzam.Size = New System.Drawing.Size(200, 20)
        Me.txt_LotSzam.TabIndex = 7
        '
        'lbl_Mennyiseg
        '
        Me.lbl_Mennyiseg.AutoSize = True
        Me.lbl_Mennyiseg.Location = New System.Drawing.Point(12, 80)
        Me.lbl_Mennyiseg.Name = "lbl_Mennyiseg"
        Me.lbl_Mennyiseg.TabIndex = 8
        Me.lbl_Mennyiseg.Text = "Mennyiség:"
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.DecimalPlaces = 2
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Mennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(130, 76)
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(130, 20)
        Me.nud_Mennyiseg.TabIndex = 9
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.Location = New System.Drawing.Point(548, 322)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(140, 28)
        Me.cmd_Felvitel.TabIndex = 10
        Me.cmd_Felvitel.Text = "Új sor felvitele"
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új lejárati dátum / LOT sor a fenti adatokkal.")
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.Location = New System.Drawing.Point(548, 356)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(140, 28)
        Me.cmd_Modositas.TabIndex = 11
        Me.cmd_Modositas.Text = "Sor módosítása"
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "A kijelölt sor módosítása a fenti adatokra.")
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.Location = New System.Drawing.Point(548, 390)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(140, 28)
        Me.cmd_Torles.TabIndex = 12
        Me.cmd_Torles.Text = "Sor törlése"
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt sor törlése.")
        '
        'cmd_Bezaras
        '
        Me.cmd_Bezaras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezaras.UseVisualStyleBackColor = True
        Me.cmd_Bezaras.Location = New System.Drawing.Point(548, 432)
        Me.cmd_Bezaras.Name = "cmd_Bezaras"
        Me.cmd_Bezaras.Size = New System.Drawing.Size(140, 36)
        Me.cmd_Bezaras.TabIndex = 13
        Me.cmd_Bezaras.Text = "Bezárás"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Keszlet_LejaratiDatumokSzerkesztese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 480)
        Me.Controls.Add(Me.lbl_Tetel)
        Me.Controls.Add(Me.lbl_Osszesen)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.grp_Adatok)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.cmd_Bezaras)
        Me.Name = "frm_R_Keszlet_LejaratiDatumokSzerkesztese"
        Me.Text = "frm_R_Keszlet_LejaratiDatumokSzerkesztese"
        Me.grp_Adatok.ResumeLayout(False)
        Me.grp_Adatok.PerformLayout()
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Tetel As Label
    Friend WithEvents lbl_Osszesen As Label
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents grp_Adatok As GroupBox
    Friend WithEvents lbl_LejaratiDatum As Label
    Friend WithEvents dtp_LejaratiDatum As DateTimePicker
    Friend WithEvents lbl_LotSzam As Label
    Friend WithEvents txt_LotSzam As TextBox
    Friend WithEvents lbl_Mennyiseg As Label
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents cmd_Felvitel As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents cmd_Bezaras As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
