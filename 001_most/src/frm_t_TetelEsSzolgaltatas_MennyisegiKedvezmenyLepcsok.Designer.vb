<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok
	Inherits System.Windows.Forms.Form

	'Űrlap felülírja a tervezővel felülírja a törlést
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

	'Szükséges a Windows Form-tervezőhöz
	Private components As System.ComponentModel.IContainer

	'JEGYZET: a következő eljárás szükséges a Windows Form-tervezőhöz
	'A Windows Form-tervezővel módosítható. Ne módosítsa kézzel a kódszerkesztővel.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok))
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.txt_Mertekegyseg = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txt_TetelVagySzolgaltatas = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lbl_Rendben = New System.Windows.Forms.Label()
		Me.cmd_Megsem = New System.Windows.Forms.Button()
		Me.cmd_Rendben = New System.Windows.Forms.Button()
		Me.FontDialog1 = New System.Windows.Forms.FontDialog()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmd_Import = New System.Windows.Forms.Button()
		Me.GroupBox1.SuspendLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.txt_Mertekegyseg)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.txt_TetelVagySzolgaltatas)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(776, 90)
		Me.GroupBox1.TabIndex = 0
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Adatok"
		'
		'txt_Mertekegyseg
		'
		Me.txt_Mertekegyseg.Location = New System.Drawing.Point(438, 45)
		Me.txt_Mertekegyseg.Name = "txt_Mertekegyseg"
		Me.txt_Mertekegyseg.ReadOnly = True
		Me.txt_Mertekegyseg.Size = New System.Drawing.Size(151, 20)
		Me.txt_Mertekegyseg.TabIndex = 4
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(435, 29)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(77, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Mértékegység:"
		'
		'txt_TetelVagySzolgaltatas
		'
		Me.txt_TetelVagySzolgaltatas.Location = New System.Drawing.Point(26, 45)
		Me.txt_TetelVagySzolgaltatas.Name = "txt_TetelVagySzolgaltatas"
		Me.txt_TetelVagySzolgaltatas.ReadOnly = True
		Me.txt_TetelVagySzolgaltatas.Size = New System.Drawing.Size(403, 20)
		Me.txt_TetelVagySzolgaltatas.TabIndex = 2
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(23, 29)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(118, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Tétel vagy szolgáltatás:"
		'
		'DataGridView1
		'
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Location = New System.Drawing.Point(12, 108)
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.Size = New System.Drawing.Size(776, 246)
		Me.DataGridView1.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Green
		Me.Label3.Location = New System.Drawing.Point(523, 422)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(125, 18)
		Me.Label3.TabIndex = 37
		Me.Label3.Text = "ESC"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_Rendben
		'
		Me.lbl_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lbl_Rendben.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl_Rendben.ForeColor = System.Drawing.Color.Green
		Me.lbl_Rendben.Location = New System.Drawing.Point(659, 422)
		Me.lbl_Rendben.Name = "lbl_Rendben"
		Me.lbl_Rendben.Size = New System.Drawing.Size(125, 18)
		Me.lbl_Rendben.TabIndex = 36
		Me.lbl_Rendben.Text = "ENTER"
		Me.lbl_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmd_Megsem
		'
		Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmd_Megsem.Location = New System.Drawing.Point(520, 376)
		Me.cmd_Megsem.Name = "cmd_Megsem"
		Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
		Me.cmd_Megsem.TabIndex = 34
		Me.cmd_Megsem.Tag = "Label3"
		Me.cmd_Megsem.Text = "Mégsem"
		Me.cmd_Megsem.UseVisualStyleBackColor = True
		'
		'cmd_Rendben
		'
		Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmd_Rendben.Location = New System.Drawing.Point(656, 376)
		Me.cmd_Rendben.Name = "cmd_Rendben"
		Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
		Me.cmd_Rendben.TabIndex = 35
		Me.cmd_Rendben.Tag = "Label1"
		Me.cmd_Rendben.Text = "Rendben"
		Me.cmd_Rendben.UseVisualStyleBackColor = True
		'
		'cmd_Import
		'
		Me.cmd_Import.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmd_Import.Image = CType(resources.GetObject("cmd_Import.Image"), System.Drawing.Image)
		Me.cmd_Import.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmd_Import.Location = New System.Drawing.Point(16, 376)
		Me.cmd_Import.Name = "cmd_Import"
		Me.cmd_Import.Size = New System.Drawing.Size(128, 48)
		Me.cmd_Import.TabIndex = 38
		Me.cmd_Import.Tag = "lbl_Import"
		Me.cmd_Import.Text = "&Import"
		Me.cmd_Import.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.cmd_Import, "Adatok importálása tabulátorral tagolt szöveges fájlból.")
		Me.cmd_Import.UseVisualStyleBackColor = True
		'
		'frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok
		'
		Me.AcceptButton = Me.cmd_Rendben
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmd_Megsem
		Me.ClientSize = New System.Drawing.Size(800, 450)
		Me.Controls.Add(Me.cmd_Import)
		Me.Controls.Add(Me.lbl_Rendben)
		Me.Controls.Add(Me.cmd_Megsem)
		Me.Controls.Add(Me.cmd_Rendben)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label3)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok"
		Me.ShowInTaskbar = False
		Me.Text = "frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txt_TetelVagySzolgaltatas As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txt_Mertekegyseg As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lbl_Rendben As System.Windows.Forms.Label
	Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
	Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
	Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmd_Import As Button
End Class
