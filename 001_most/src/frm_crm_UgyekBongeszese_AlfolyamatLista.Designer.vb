<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_crm_UgyekBongeszese_AlfolyamatLista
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
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.cmb_FelhasznaloCsoport = New System.Windows.Forms.ComboBox()
        Me.cmb_Felhasznalo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg = New most.usr_DatumTolIg()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.grp_Szures.SuspendLayout()
        Me.SuspendLayout()
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 112)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(868, 333)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.Usr_DatumTolIg)
        Me.grp_Szures.Controls.Add(Me.Label2)
        Me.grp_Szures.Controls.Add(Me.Label1)
        Me.grp_Szures.Controls.Add(Me.cmb_Felhasznalo)
        Me.grp_Szures.Controls.Add(Me.cmb_FelhasznaloCsoport)
        Me.grp_Szures.Location = New System.Drawing.Point(8, 8)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(868, 96)
        Me.grp_Szures.TabIndex = 1
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        '
        'cmb_FelhasznaloCsoport
        '
        Me.cmb_FelhasznaloCsoport.FormattingEnabled = True
        Me.cmb_FelhasznaloCsoport.Location = New System.Drawing.Point(16, 48)
        Me.cmb_FelhasznaloCsoport.Name = "cmb_FelhasznaloCsoport"
        Me.cmb_FelhasznaloCsoport.Size = New System.Drawing.Size(192, 21)
        Me.cmb_FelhasznaloCsoport.TabIndex = 0
        '
        'cmb_Felhasznalo
        '
        Me.cmb_Felhasznalo.FormattingEnabled = True
        Me.cmb_Felhasznalo.Location = New System.Drawing.Point(216, 48)
        Me.cmb_Felhasznalo.Name = "cmb_Felhasznalo"
        Me.cmb_Felhasznalo.Size = New System.Drawing.Size(192, 21)
        Me.cmb_Felhasznalo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Felelős csoport:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Felelős felhasználó:"
        '
        'Usr_DatumTolIg
        '
        Me.Usr_DatumTolIg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg.Location = New System.Drawing.Point(416, 24)
        Me.Usr_DatumTolIg.Name = "Usr_DatumTolIg"
        Me.Usr_DatumTolIg.Size = New System.Drawing.Size(240, 56)
        Me.Usr_DatumTolIg.TabIndex = 4
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Location = New System.Drawing.Point(796, 461)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(75, 48)
        Me.cmd_Modositas.TabIndex = 2
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        '
        'frm_crm_UgyekBongeszese_AlfolyamatLista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 530)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.grp_Szures)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_crm_UgyekBongeszese_AlfolyamatLista"
        Me.Text = "frm_crm_UgyekBongeszese_AlfolyamatLista"
        Me.grp_Szures.ResumeLayout(False)
        Me.grp_Szures.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents grp_Szures As GroupBox
    Friend WithEvents Usr_DatumTolIg As usr_DatumTolIg
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_Felhasznalo As ComboBox
    Friend WithEvents cmb_FelhasznaloCsoport As ComboBox
    Friend WithEvents cmd_Modositas As Button
End Class
