<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz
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
        Me.lbl_Keszlet = New System.Windows.Forms.Label()
        Me.UsrCmb_Ugyfel = New Global.most.usr_ComboKeresovel()
        Me.UsrCmb_Jarmu = New Global.most.usr_ComboKeresovel()
        Me.grp_Foglalas = New System.Windows.Forms.GroupBox()
        Me.lbl_FoglalasraMennyiseg = New System.Windows.Forms.Label()
        Me.nud_FoglalasraMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LefoglalvaEddig = New System.Windows.Forms.Label()
        Me.dtp_LefoglalvaEddig = New System.Windows.Forms.DateTimePicker()
        Me.grp_Rendeles = New System.Windows.Forms.GroupBox()
        Me.lbl_RendelesreMennyiseg = New System.Windows.Forms.Label()
        Me.nud_RendelesreMennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_KiajanlottAr = New System.Windows.Forms.Label()
        Me.nud_KiajanlottAr = New System.Windows.Forms.NumericUpDown()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.lbl_Megjegyzes = New System.Windows.Forms.Label()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label_ESC = New System.Windows.Forms.Label()
        Me.Label_ENTER = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Foglalas.SuspendLayout()
        Me.grp_Rendeles.SuspendLayout()
        CType(Me.nud_FoglalasraMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_RendelesreMennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_KiajanlottAr, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lbl_Keszlet
        '
        Me.lbl_Keszlet.AutoSize = True
        Me.lbl_Keszlet.Location = New System.Drawing.Point(12, 34)
        Me.lbl_Keszlet.Name = "lbl_Keszlet"
        Me.lbl_Keszlet.TabIndex = 1
        Me.lbl_Keszlet.Text = ""
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(12, 56)
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(560, 45)
        Me.UsrCmb_Ugyfel.TabIndex = 2
        '
        'UsrCmb_Jarmu
        '
        Me.UsrCmb_Jarmu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrCmb_Jarmu.Location = New System.Drawing.Point(12, 102)
        Me.UsrCmb_Jarmu.Name = "UsrCmb_Jarmu"
        Me.UsrCmb_Jarmu.Size = New System.Drawing.Size(560, 45)
        Me.UsrCmb_Jarmu.TabIndex = 3
        '
        'grp_Foglalas
        '
        Me.grp_Foglalas.Controls.Add(Me.lbl_FoglalasraMennyiseg)
        Me.grp_Foglalas.Controls.Add(Me.nud_FoglalasraMennyiseg)
        Me.grp_Foglalas.Controls.Add(Me.lbl_LefoglalvaEddig)
        Me.grp_Foglalas.Controls.Add(Me.dtp_LefoglalvaEddig)
        Me.grp_Foglalas.TabStop = False
        Me.grp_Foglalas.Location = New System.Drawing.Point(12, 152)
        Me.grp_Foglalas.Name = "grp_Foglalas"
        Me.grp_Foglalas.Size = New System.Drawing.Size(596, 84)
        Me.grp_Foglalas.TabIndex = 4
        Me.grp_Foglalas.Text = "Foglalás a készletből"
        '
        'lbl_FoglalasraMennyiseg
        '
        Me.lbl_FoglalasraMennyiseg.AutoSize = True
        Me.lbl_FoglalasraMennyiseg.Location = New System.Drawing.Point(12, 24)
        Me.lbl_FoglalasraMennyiseg.Name = "lbl_FoglalasraMennyiseg"
        Me.lbl_FoglalasraMennyiseg.TabIndex = 5
        Me.lbl_FoglalasraMennyiseg.Text = "Foglalandó mennyiség:"
        '
        'nud_FoglalasraMennyiseg
        '
        Me.nud_FoglalasraMennyiseg.DecimalPlaces = 2
        Me.nud_FoglalasraMennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_FoglalasraMennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_FoglalasraMennyiseg.Location = New System.Drawing.Point(190, 22)
        Me.nud_FoglalasraMennyiseg.Name = "nud_FoglalasraMennyiseg"
        Me.nud_FoglalasraMennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_FoglalasraMennyiseg.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.nud_FoglalasraMennyiseg, "A kiválasztott raktár szabad készletéből lefoglalt mennyiség.")
        '
        'lbl_LefoglalvaEddig
        '
        Me.lbl_LefoglalvaEddig.AutoSize = True
        Me.lbl_LefoglalvaEddig.Location = New System.Drawing.Point(12, 54)
        Me.lbl_LefoglalvaEddig.Name = "lbl_LefoglalvaEddig"
        Me.lbl_LefoglalvaEddig.TabIndex = 7
        Me.lbl_LefoglalvaEddig.Text = "Lefoglalva eddig:"
        '
        'dtp_LefoglalvaEddig
        '
        Me.dtp_LefoglalvaEddig.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_LefoglalvaEddig.Location = New System.Drawing.Point(190, 50)
        Me.dtp_LefoglalvaEddig.Name = "dtp_LefoglalvaEddig"
        Me.dtp_LefoglalvaEddig.Size = New System.Drawing.Size(120, 20)
        Me.dtp_LefoglalvaEddig.TabIndex = 8
        '
        'grp_Rendeles
        '
        Me.grp_Rendeles.Controls.Add(Me.lbl_RendelesreMennyiseg)
        Me.grp_Rendeles.Controls.Add(Me.nud_RendelesreMennyiseg)
        Me.grp_Rendeles.TabStop = False
        Me.grp_Rendeles.Location = New System.Drawing.Point(12, 242)
        Me.grp_Rendeles.Name = "grp_Rendeles"
        Me.grp_Rendeles.Size = New System.Drawing.Size(596, 56)
        Me.grp_Rendeles.TabIndex = 9
        Me.grp_Rendeles.Text = "Rendelésre feladás (beszállítótól)"
        '
        'lbl_RendelesreMennyiseg
        '
        Me.lbl_RendelesreMennyiseg.AutoSize = True
        Me.lbl_RendelesreMennyiseg.Location = New System.Drawing.Point(12, 24)
        Me.lbl_RendelesreMennyiseg.Name = "lbl_RendelesreMennyiseg"
        Me.lbl_RendelesreMennyiseg.TabIndex = 10
        Me.lbl_RendelesreMennyiseg.Text = "Rendelendő mennyiség:"
        '
        'nud_RendelesreMennyiseg
        '
        Me.nud_RendelesreMennyiseg.DecimalPlaces = 2
        Me.nud_RendelesreMennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_RendelesreMennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_RendelesreMennyiseg.Location = New System.Drawing.Point(190, 22)
        Me.nud_RendelesreMennyiseg.Name = "nud_RendelesreMennyiseg"
        Me.nud_RendelesreMennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_RendelesreMennyiseg.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.nud_RendelesreMennyiseg, "Ennyi kerül a rendelésre feladott tételek közé, beszállítói megrendeléshez.")
        '
        'lbl_KiajanlottAr
        '
        Me.lbl_KiajanlottAr.AutoSize = True
        Me.lbl_KiajanlottAr.Location = New System.Drawing.Point(12, 312)
        Me.lbl_KiajanlottAr.Name = "lbl_KiajanlottAr"
        Me.lbl_KiajanlottAr.TabIndex = 12
        Me.lbl_KiajanlottAr.Text = "Kiajánlott nettó ár:"
        '
        'nud_KiajanlottAr
        '
        Me.nud_KiajanlottAr.DecimalPlaces = 2
        Me.nud_KiajanlottAr.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_KiajanlottAr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_KiajanlottAr.Location = New System.Drawing.Point(202, 310)
        Me.nud_KiajanlottAr.Name = "nud_KiajanlottAr"
        Me.nud_KiajanlottAr.Size = New System.Drawing.Size(120, 20)
        Me.nud_KiajanlottAr.TabIndex = 13
        '
        'txt_Penznem
        '
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Location = New System.Drawing.Point(330, 310)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.Size = New System.Drawing.Size(60, 20)
        Me.txt_Penznem.TabIndex = 14
        '
        'lbl_Megjegyzes
        '
        Me.lbl_Megjegyzes.AutoSize = True
        Me.lbl_Megjegyzes.Location = New System.Drawing.Point(12, 342)
        Me.lbl_Megjegyzes.Name = "lbl_Megjegyzes"
        Me.lbl_Megjegyzes.TabIndex = 15
        Me.lbl_Megjegyzes.Text = "Megjegyzés:"
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.MaxLength = 250
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(202, 338)
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(406, 20)
        Me.txt_Megjegyzes.TabIndex = 16
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Location = New System.Drawing.Point(343, 375)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 17
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(479, 375)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 18
        Me.cmd_Rendben.Text = "Rendben"
        '
        'Label_ESC
        '
        Me.Label_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ESC.ForeColor = System.Drawing.Color.Green
        Me.Label_ESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ESC.Location = New System.Drawing.Point(343, 423)
        Me.Label_ESC.Name = "Label_ESC"
        Me.Label_ESC.Size = New System.Drawing.Size(128, 16)
        Me.Label_ESC.TabIndex = 19
        Me.Label_ESC.Text = "ESC"
        '
        'Label_ENTER
        '
        Me.Label_ENTER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ENTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ENTER.ForeColor = System.Drawing.Color.Green
        Me.Label_ENTER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ENTER.Location = New System.Drawing.Point(479, 423)
        Me.Label_ENTER.Name = "Label_ENTER"
        Me.Label_ENTER.Size = New System.Drawing.Size(128, 16)
        Me.Label_ENTER.TabIndex = 20
        Me.Label_ENTER.Text = "ENTER"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(620, 450)
        Me.Controls.Add(Me.lbl_Tetel)
        Me.Controls.Add(Me.lbl_Keszlet)
        Me.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.Controls.Add(Me.UsrCmb_Jarmu)
        Me.Controls.Add(Me.grp_Foglalas)
        Me.Controls.Add(Me.grp_Rendeles)
        Me.Controls.Add(Me.lbl_KiajanlottAr)
        Me.Controls.Add(Me.nud_KiajanlottAr)
        Me.Controls.Add(Me.txt_Penznem)
        Me.Controls.Add(Me.lbl_Megjegyzes)
        Me.Controls.Add(Me.txt_Megjegyzes)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label_ESC)
        Me.Controls.Add(Me.Label_ENTER)
        Me.Name = "frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz"
        Me.Text = "frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz"
        Me.grp_Foglalas.ResumeLayout(False)
        Me.grp_Foglalas.PerformLayout()
        Me.grp_Rendeles.ResumeLayout(False)
        Me.grp_Rendeles.PerformLayout()
        CType(Me.nud_FoglalasraMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_RendelesreMennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_KiajanlottAr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Tetel As Label
    Friend WithEvents lbl_Keszlet As Label
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents UsrCmb_Jarmu As usr_ComboKeresovel
    Friend WithEvents grp_Foglalas As GroupBox
    Friend WithEvents lbl_FoglalasraMennyiseg As Label
    Friend WithEvents nud_FoglalasraMennyiseg As NumericUpDown
    Friend WithEvents lbl_LefoglalvaEddig As Label
    Friend WithEvents dtp_LefoglalvaEddig As DateTimePicker
    Friend WithEvents grp_Rendeles As GroupBox
    Friend WithEvents lbl_RendelesreMennyiseg As Label
    Friend WithEvents nud_RendelesreMennyiseg As NumericUpDown
    Friend WithEvents lbl_KiajanlottAr As Label
    Friend WithEvents nud_KiajanlottAr As NumericUpDown
    Friend WithEvents txt_Penznem As TextBox
    Friend WithEvents lbl_Megjegyzes As Label
    Friend WithEvents txt_Megjegyzes As TextBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label_ESC As Label
    Friend WithEvents Label_ENTER As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
