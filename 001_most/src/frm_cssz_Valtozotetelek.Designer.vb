<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_cssz_Valtozotetelek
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_cssz_Valtozotetelek))
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmd_Megsem = New System.Windows.Forms.Button()
		Me.cmd_Modositas = New System.Windows.Forms.Button()
		Me.cmd_Felvitel = New System.Windows.Forms.Button()
		Me.lbl_Felvitel = New System.Windows.Forms.Label()
		Me.lbl_Torles = New System.Windows.Forms.Label()
		Me.lbl_Modositas = New System.Windows.Forms.Label()
		Me.cmd_Torles = New System.Windows.Forms.Button()
		Me.cmd_Import = New System.Windows.Forms.Button()
		Me.grp_Szures = New System.Windows.Forms.GroupBox()
		Me.lbl_KivalasztottCsoportUgyfelSzamai = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmb_UgyfelCsoport = New System.Windows.Forms.ComboBox()
		Me.cmd_Szamlazandorajelol = New System.Windows.Forms.Button()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.Usr_datagridview1 = New MOST.usr_datagridview()
		Me.grp_Szures.SuspendLayout()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Green
		Me.Label4.Location = New System.Drawing.Point(12, 422)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(96, 16)
		Me.Label4.TabIndex = 57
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
		Me.cmd_Megsem.Location = New System.Drawing.Point(12, 358)
		Me.cmd_Megsem.Name = "cmd_Megsem"
		Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
		Me.cmd_Megsem.TabIndex = 56
		Me.cmd_Megsem.Tag = "Label4"
		Me.cmd_Megsem.Text = "Bezár"
		Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmd_Megsem.UseVisualStyleBackColor = True
		Me.cmd_Megsem.UseWaitCursor = True
		'
		'cmd_Modositas
		'
		Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
		Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmd_Modositas.Location = New System.Drawing.Point(588, 358)
		Me.cmd_Modositas.Name = "cmd_Modositas"
		Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
		Me.cmd_Modositas.TabIndex = 60
		Me.cmd_Modositas.Tag = "lbl_Modositas"
		Me.cmd_Modositas.Text = "Módosítás"
		Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmd_Modositas.UseVisualStyleBackColor = True
		Me.cmd_Modositas.UseWaitCursor = True
		'
		'cmd_Felvitel
		'
		Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
		Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmd_Felvitel.Location = New System.Drawing.Point(484, 358)
		Me.cmd_Felvitel.Name = "cmd_Felvitel"
		Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
		Me.cmd_Felvitel.TabIndex = 58
		Me.cmd_Felvitel.Tag = "lbl_Felvitel"
		Me.cmd_Felvitel.Text = "Felvitel"
		Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmd_Felvitel.UseVisualStyleBackColor = True
		Me.cmd_Felvitel.UseWaitCursor = True
		'
		'lbl_Felvitel
		'
		Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
		Me.lbl_Felvitel.Location = New System.Drawing.Point(492, 422)
		Me.lbl_Felvitel.Name = "lbl_Felvitel"
		Me.lbl_Felvitel.Size = New System.Drawing.Size(88, 16)
		Me.lbl_Felvitel.TabIndex = 62
		Me.lbl_Felvitel.Text = "INS"
		Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbl_Felvitel.UseWaitCursor = True
		'
		'lbl_Torles
		'
		Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
		Me.lbl_Torles.Location = New System.Drawing.Point(692, 422)
		Me.lbl_Torles.Name = "lbl_Torles"
		Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
		Me.lbl_Torles.TabIndex = 61
		Me.lbl_Torles.Text = "DEL"
		Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbl_Torles.UseWaitCursor = True
		'
		'lbl_Modositas
		'
		Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
		Me.lbl_Modositas.Location = New System.Drawing.Point(588, 422)
		Me.lbl_Modositas.Name = "lbl_Modositas"
		Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
		Me.lbl_Modositas.TabIndex = 59
		Me.lbl_Modositas.Text = "ENTER"
		Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lbl_Modositas.UseWaitCursor = True
		'
		'cmd_Torles
		'
		Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
		Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmd_Torles.Location = New System.Drawing.Point(692, 358)
		Me.cmd_Torles.Name = "cmd_Torles"
		Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
		Me.cmd_Torles.TabIndex = 63
		Me.cmd_Torles.Tag = "lbl_Torles"
		Me.cmd_Torles.Text = "Törlés"
		Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmd_Torles.UseVisualStyleBackColor = True
		Me.cmd_Torles.UseWaitCursor = True
		'
		'cmd_Import
		'
		Me.cmd_Import.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmd_Import.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmd_Import.Image = CType(resources.GetObject("cmd_Import.Image"), System.Drawing.Image)
		Me.cmd_Import.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmd_Import.Location = New System.Drawing.Point(114, 359)
		Me.cmd_Import.Name = "cmd_Import"
		Me.cmd_Import.Size = New System.Drawing.Size(96, 64)
		Me.cmd_Import.TabIndex = 64
		Me.cmd_Import.Tag = "lbl_Import"
		Me.cmd_Import.Text = "&Import"
		Me.cmd_Import.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmd_Import.UseVisualStyleBackColor = True
		Me.cmd_Import.UseWaitCursor = True
		'
		'grp_Szures
		'
		Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grp_Szures.Controls.Add(Me.lbl_KivalasztottCsoportUgyfelSzamai)
		Me.grp_Szures.Controls.Add(Me.Label1)
		Me.grp_Szures.Controls.Add(Me.cmb_UgyfelCsoport)
		Me.grp_Szures.Location = New System.Drawing.Point(14, 12)
		Me.grp_Szures.Name = "grp_Szures"
		Me.grp_Szures.Size = New System.Drawing.Size(774, 106)
		Me.grp_Szures.TabIndex = 65
		Me.grp_Szures.TabStop = False
		Me.grp_Szures.Text = "Szűrés"
		'
		'lbl_KivalasztottCsoportUgyfelSzamai
		'
		Me.lbl_KivalasztottCsoportUgyfelSzamai.AutoSize = True
		Me.lbl_KivalasztottCsoportUgyfelSzamai.Location = New System.Drawing.Point(17, 75)
		Me.lbl_KivalasztottCsoportUgyfelSzamai.Name = "lbl_KivalasztottCsoportUgyfelSzamai"
		Me.lbl_KivalasztottCsoportUgyfelSzamai.Size = New System.Drawing.Size(178, 13)
		Me.lbl_KivalasztottCsoportUgyfelSzamai.TabIndex = 2
		Me.lbl_KivalasztottCsoportUgyfelSzamai.Text = "Ügyfélcsoportban ügyfelek száma: ?"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(17, 33)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(78, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Ügyfél csoport:"
		'
		'cmb_UgyfelCsoport
		'
		Me.cmb_UgyfelCsoport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmb_UgyfelCsoport.FormattingEnabled = True
		Me.cmb_UgyfelCsoport.Location = New System.Drawing.Point(20, 49)
		Me.cmb_UgyfelCsoport.Name = "cmb_UgyfelCsoport"
		Me.cmb_UgyfelCsoport.Size = New System.Drawing.Size(402, 21)
		Me.cmb_UgyfelCsoport.TabIndex = 0
		'
		'cmd_Szamlazandorajelol
		'
		Me.cmd_Szamlazandorajelol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Szamlazandorajelol.Image = CType(resources.GetObject("cmd_Szamlazandorajelol.Image"), System.Drawing.Image)
		Me.cmd_Szamlazandorajelol.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmd_Szamlazandorajelol.Location = New System.Drawing.Point(365, 359)
		Me.cmd_Szamlazandorajelol.Name = "cmd_Szamlazandorajelol"
		Me.cmd_Szamlazandorajelol.Size = New System.Drawing.Size(96, 65)
		Me.cmd_Szamlazandorajelol.TabIndex = 66
		Me.cmd_Szamlazandorajelol.Tag = "lbl_Felvitel"
		Me.cmd_Szamlazandorajelol.Text = "Számlázandóra"
		Me.cmd_Szamlazandorajelol.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmd_Szamlazandorajelol, "A kijelölt tételeket következő csoportos számlanyomtatás esetére számlázandóra je" &
        "löli.")
		Me.cmd_Szamlazandorajelol.UseVisualStyleBackColor = True
		Me.cmd_Szamlazandorajelol.UseWaitCursor = True
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
		Me.Panel1.Location = New System.Drawing.Point(467, 361)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(11, 61)
		Me.Panel1.TabIndex = 67
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'Usr_datagridview1
		'
		Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
		Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 124)
		Me.Usr_datagridview1.Name = "Usr_datagridview1"
		Me.Usr_datagridview1.Size = New System.Drawing.Size(776, 218)
		Me.Usr_datagridview1.TabIndex = 0
		Me.Usr_datagridview1.TorlesMegengedett = False
		'
		'frm_cssz_Valtozotetelek
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(800, 450)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.cmd_Szamlazandorajelol)
		Me.Controls.Add(Me.grp_Szures)
		Me.Controls.Add(Me.cmd_Import)
		Me.Controls.Add(Me.cmd_Modositas)
		Me.Controls.Add(Me.cmd_Felvitel)
		Me.Controls.Add(Me.lbl_Felvitel)
		Me.Controls.Add(Me.lbl_Modositas)
		Me.Controls.Add(Me.cmd_Torles)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.cmd_Megsem)
		Me.Controls.Add(Me.Usr_datagridview1)
		Me.Controls.Add(Me.lbl_Torles)
		Me.Name = "frm_cssz_Valtozotetelek"
		Me.Text = "frm_cssz_Valtozotetelek"
		Me.grp_Szures.ResumeLayout(False)
		Me.grp_Szures.PerformLayout()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents cmd_Megsem As Windows.Forms.Button
    Friend WithEvents cmd_Modositas As Windows.Forms.Button
    Friend WithEvents cmd_Felvitel As Windows.Forms.Button
    Friend WithEvents lbl_Felvitel As Windows.Forms.Label
    Friend WithEvents lbl_Torles As Windows.Forms.Label
    Friend WithEvents lbl_Modositas As Windows.Forms.Label
    Friend WithEvents cmd_Torles As Windows.Forms.Button
    Friend WithEvents cmd_Import As Windows.Forms.Button
    Friend WithEvents grp_Szures As Windows.Forms.GroupBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents cmb_UgyfelCsoport As Windows.Forms.ComboBox
    Friend WithEvents cmd_Szamlazandorajelol As Windows.Forms.Button
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents lbl_KivalasztottCsoportUgyfelSzamai As Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As Windows.Forms.ErrorProvider
End Class
