<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Torzskarbantarto_PartnerOldaliCikkszamok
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
        Me.txt_Tetel = New System.Windows.Forms.TextBox()
        Me.Usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.lbl_PartnerOldaliCikkszam = New System.Windows.Forms.Label()
        Me.txt_PartnerOldaliCikkszam = New System.Windows.Forms.TextBox()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Tetel
        '
        Me.lbl_Tetel.AutoSize = True
        Me.lbl_Tetel.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Tetel.Name = "lbl_Tetel"
        Me.lbl_Tetel.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Tetel.TabIndex = 0
        Me.lbl_Tetel.Text = "Tétel:"
        '
        'txt_Tetel
        '
        Me.txt_Tetel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Tetel.ReadOnly = True
        Me.txt_Tetel.TabStop = False
        Me.txt_Tetel.Location = New System.Drawing.Point(130, 12)
        Me.txt_Tetel.Name = "txt_Tetel"
        Me.txt_Tetel.Size = New System.Drawing.Size(555, 20)
        Me.txt_Tetel.TabIndex = 1
        '
        'Usrcmb_Ugyfel
        '
        Me.Usrcmb_Ugyfel.Caption = "Partner:"
        Me.Usrcmb_Ugyfel.FelvitelMegengedett = False
        Me.Usrcmb_Ugyfel.Kotelezo = True
        Me.Usrcmb_Ugyfel.ModositasMegengedett = False
        Me.Usrcmb_Ugyfel.SelectedValue = 0
        Me.Usrcmb_Ugyfel.Location = New System.Drawing.Point(12, 42)
        Me.Usrcmb_Ugyfel.Name = "Usrcmb_Ugyfel"
        Me.Usrcmb_Ugyfel.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Ugyfel.TabIndex = 2
        '
        'lbl_PartnerOldaliCikkszam
        '
        Me.lbl_PartnerOldaliCikkszam.AutoSize = True
        Me.lbl_PartnerOldaliCikkszam.Location = New System.Drawing.Point(420, 42)
        Me.lbl_PartnerOldaliCikkszam.Name = "lbl_PartnerOldaliCikkszam"
        Me.lbl_PartnerOldaliCikkszam.Size = New System.Drawing.Size(100, 13)
        Me.lbl_PartnerOldaliCikkszam.TabIndex = 3
        Me.lbl_PartnerOldaliCikkszam.Text = "Partner oldali cikkszám:"
        '
        'txt_PartnerOldaliCikkszam
        '
        Me.txt_PartnerOldaliCikkszam.MaxLength = 255
        Me.txt_PartnerOldaliCikkszam.Location = New System.Drawing.Point(420, 60)
        Me.txt_PartnerOldaliCikkszam.Name = "txt_PartnerOldaliCikkszam"
        Me.txt_PartnerOldaliCikkszam.Size = New System.Drawing.Size(150, 20)
        Me.txt_PartnerOldaliCikkszam.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txt_PartnerOldaliCikkszam, "A tétel cikkszáma a partner rendszerében (EDI, rendelés beolvasás).")
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Location = New System.Drawing.Point(580, 42)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(105, 40)
        Me.cmd_Felvitel.TabIndex = 5
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "A partnerhez tartozó cikkszám felvitele; ha a partnernél már van cikkszáma a tételnek, az módosul.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 92)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(676, 250)
        Me.Usr_datagridview1.TabIndex = 6
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Location = New System.Drawing.Point(12, 360)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Torles.TabIndex = 7
        Me.cmd_Torles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt partner oldali cikkszám törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(559, 360)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 8
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_Torzskarbantarto_PartnerOldaliCikkszamok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.Controls.Add(Me.lbl_Tetel)
        Me.Controls.Add(Me.txt_Tetel)
        Me.Controls.Add(Me.Usrcmb_Ugyfel)
        Me.Controls.Add(Me.lbl_PartnerOldaliCikkszam)
        Me.Controls.Add(Me.txt_PartnerOldaliCikkszam)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Name = "frm_t_Torzskarbantarto_PartnerOldaliCikkszamok"
        Me.Text = "frm_t_Torzskarbantarto_PartnerOldaliCikkszamok"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Tetel As System.Windows.Forms.Label
    Friend WithEvents txt_Tetel As System.Windows.Forms.TextBox
    Friend WithEvents Usrcmb_Ugyfel As most.usr_ComboKeresovel
    Friend WithEvents lbl_PartnerOldaliCikkszam As System.Windows.Forms.Label
    Friend WithEvents txt_PartnerOldaliCikkszam As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
