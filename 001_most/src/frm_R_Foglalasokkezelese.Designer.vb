<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Foglalasokkezelese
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
        Me.UsrCmb_Tetel = New Global.most.usr_ComboKeresovel()
        Me.chk_CsakLejartak = New System.Windows.Forms.CheckBox()
        Me.Usr_datagridview1 = New Global.most.usr_datagridview()
        Me.cmd_Frissites = New System.Windows.Forms.Button()
        Me.cmd_Meghosszabbitas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsrCmb_Tetel
        '
        Me.UsrCmb_Tetel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrCmb_Tetel.Location = New System.Drawing.Point(12, 8)
        Me.UsrCmb_Tetel.Name = "UsrCmb_Tetel"
        Me.UsrCmb_Tetel.Size = New System.Drawing.Size(500, 45)
        Me.UsrCmb_Tetel.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.UsrCmb_Tetel, "Csak a kiválasztott tétel foglalásai.")
        '
        'chk_CsakLejartak
        '
        Me.chk_CsakLejartak.AutoSize = True
        Me.chk_CsakLejartak.UseVisualStyleBackColor = True
        Me.chk_CsakLejartak.Location = New System.Drawing.Point(530, 24)
        Me.chk_CsakLejartak.Name = "chk_CsakLejartak"
        Me.chk_CsakLejartak.TabIndex = 1
        Me.chk_CsakLejartak.Text = "Csak a lejárt foglalások"
        Me.ToolTip1.SetToolTip(Me.chk_CsakLejartak, "Csak azok a foglalások, amelyek lefoglalási ideje már lejárt.")
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 56)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(876, 400)
        Me.Usr_datagridview1.TabIndex = 2
        '
        'cmd_Frissites
        '
        Me.cmd_Frissites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Frissites.UseVisualStyleBackColor = True
        Me.cmd_Frissites.Location = New System.Drawing.Point(12, 468)
        Me.cmd_Frissites.Name = "cmd_Frissites"
        Me.cmd_Frissites.Size = New System.Drawing.Size(110, 48)
        Me.cmd_Frissites.TabIndex = 3
        Me.cmd_Frissites.Text = "Frissítés"
        '
        'cmd_Meghosszabbitas
        '
        Me.cmd_Meghosszabbitas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Meghosszabbitas.UseVisualStyleBackColor = True
        Me.cmd_Meghosszabbitas.Location = New System.Drawing.Point(556, 468)
        Me.cmd_Meghosszabbitas.Name = "cmd_Meghosszabbitas"
        Me.cmd_Meghosszabbitas.Size = New System.Drawing.Size(160, 48)
        Me.cmd_Meghosszabbitas.TabIndex = 4
        Me.cmd_Meghosszabbitas.Text = "Foglalás meghosszabbítása"
        Me.ToolTip1.SetToolTip(Me.cmd_Meghosszabbitas, "A kijelölt foglalások lefoglalási idejének módosítása.")
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.Location = New System.Drawing.Point(728, 468)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(160, 48)
        Me.cmd_Torles.TabIndex = 5
        Me.cmd_Torles.Text = "Foglalás törlése"
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt foglalások megszüntetése, a lefoglalt mennyiség újra szabad készlet lesz.")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Foglalasokkezelese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 530)
        Me.Controls.Add(Me.UsrCmb_Tetel)
        Me.Controls.Add(Me.chk_CsakLejartak)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.cmd_Frissites)
        Me.Controls.Add(Me.cmd_Meghosszabbitas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Name = "frm_R_Foglalasokkezelese"
        Me.Text = "frm_R_Foglalasokkezelese"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UsrCmb_Tetel As usr_ComboKeresovel
    Friend WithEvents chk_CsakLejartak As CheckBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents cmd_Frissites As Button
    Friend WithEvents cmd_Meghosszabbitas As Button
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
