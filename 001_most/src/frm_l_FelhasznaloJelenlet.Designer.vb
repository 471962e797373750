<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_l_FelhasznaloJelenlet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_FelhasznaloJelenlet))
        Me.grp_Szuro = New System.Windows.Forms.GroupBox()
        Me.cmb_Csoport = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Felhasznalo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Usr_DtpTolIg = New most.usr_DatumTolIg()
        Me.grp_Szuro.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Szuro
        '
        Me.grp_Szuro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szuro.Controls.Add(Me.Usr_DtpTolIg)
        Me.grp_Szuro.Controls.Add(Me.Label2)
        Me.grp_Szuro.Controls.Add(Me.cmb_Felhasznalo)
        Me.grp_Szuro.Controls.Add(Me.Label1)
        Me.grp_Szuro.Controls.Add(Me.cmb_Csoport)
        Me.grp_Szuro.Location = New System.Drawing.Point(12, 12)
        Me.grp_Szuro.Name = "grp_Szuro"
        Me.grp_Szuro.Size = New System.Drawing.Size(776, 91)
        Me.grp_Szuro.TabIndex = 0
        Me.grp_Szuro.TabStop = False
        Me.grp_Szuro.Text = "Szűrés"
        '
        'cmb_Csoport
        '
        Me.cmb_Csoport.FormattingEnabled = True
        Me.cmb_Csoport.Location = New System.Drawing.Point(311, 47)
        Me.cmb_Csoport.Name = "cmb_Csoport"
        Me.cmb_Csoport.Size = New System.Drawing.Size(225, 21)
        Me.cmb_Csoport.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(308, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Felhasználó csoport elnevezése:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(553, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Név:"
        '
        'cmb_Felhasznalo
        '
        Me.cmb_Felhasznalo.FormattingEnabled = True
        Me.cmb_Felhasznalo.Location = New System.Drawing.Point(556, 47)
        Me.cmb_Felhasznalo.Name = "cmb_Felhasznalo"
        Me.cmb_Felhasznalo.Size = New System.Drawing.Size(225, 21)
        Me.cmb_Felhasznalo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 428)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 364)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 29
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 109)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(776, 240)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Usr_DtpTolIg
        '
        Me.Usr_DtpTolIg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DtpTolIg.DatumotIdovelKezelje = True
        Me.Usr_DtpTolIg.Location = New System.Drawing.Point(18, 19)
        Me.Usr_DtpTolIg.Name = "Usr_DtpTolIg"
        Me.Usr_DtpTolIg.Size = New System.Drawing.Size(272, 62)
        Me.Usr_DtpTolIg.TabIndex = 4
        '
        'frm_l_FelhasznaloJelenlet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.grp_Szuro)
        Me.Name = "frm_l_FelhasznaloJelenlet"
        Me.Text = "frm_l_FelhasznaloJelenlet"
        Me.grp_Szuro.ResumeLayout(False)
        Me.grp_Szuro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grp_Szuro As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Felhasznalo As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_Csoport As ComboBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Usr_DtpTolIg As usr_DatumTolIg
End Class
