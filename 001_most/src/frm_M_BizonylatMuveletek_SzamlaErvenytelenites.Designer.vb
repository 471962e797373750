<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_BizonylatMuveletek_SzamlaErvenytelenites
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Bizonylat = New System.Windows.Forms.Label()
        Me.lbl_Ertek = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_ErvSzamlaTeljDatuma = New System.Windows.Forms.DateTimePicker()
        Me.chk_LegyenKifizetettAllapotu = New System.Windows.Forms.CheckBox()
        Me.chk_NeNyomtasson = New System.Windows.Forms.CheckBox()
        Me.grp_Hazipenztar = New System.Windows.Forms.GroupBox()
        Me.chk_KpMozgas = New System.Windows.Forms.CheckBox()
        Me.cmb_Hazipenztar = New System.Windows.Forms.ComboBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.grp_Hazipenztar.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Bizonylat)
        Me.GroupBox1.Controls.Add(Me.lbl_Ertek)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtp_ErvSzamlaTeljDatuma)
        Me.GroupBox1.Controls.Add(Me.chk_LegyenKifizetettAllapotu)
        Me.GroupBox1.Controls.Add(Me.chk_NeNyomtasson)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Érvénytelenítendő bizonylat"
        Me.lbl_Bizonylat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Bizonylat.Location = New System.Drawing.Point(16, 22)
        Me.lbl_Bizonylat.Name = "lbl_Bizonylat"
        Me.lbl_Bizonylat.Size = New System.Drawing.Size(530, 16)
        Me.lbl_Ertek.Location = New System.Drawing.Point(16, 40)
        Me.lbl_Ertek.Name = "lbl_Ertek"
        Me.lbl_Ertek.Size = New System.Drawing.Size(530, 16)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Érvénytelenítő bizonylat teljesítési dátuma:"
        Me.dtp_ErvSzamlaTeljDatuma.Checked = False
        Me.dtp_ErvSzamlaTeljDatuma.CustomFormat = "yyyy.MM.dd"
        Me.dtp_ErvSzamlaTeljDatuma.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_ErvSzamlaTeljDatuma.Location = New System.Drawing.Point(260, 62)
        Me.dtp_ErvSzamlaTeljDatuma.Name = "dtp_ErvSzamlaTeljDatuma"
        Me.dtp_ErvSzamlaTeljDatuma.ShowCheckBox = True
        Me.dtp_ErvSzamlaTeljDatuma.Size = New System.Drawing.Size(130, 20)
        Me.dtp_ErvSzamlaTeljDatuma.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.dtp_ErvSzamlaTeljDatuma, "Bejelölés nélkül az eredeti bizonylat teljesítési dátuma.")
        Me.chk_LegyenKifizetettAllapotu.AutoSize = True
        Me.chk_LegyenKifizetettAllapotu.Checked = True
        Me.chk_LegyenKifizetettAllapotu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_LegyenKifizetettAllapotu.Location = New System.Drawing.Point(16, 94)
        Me.chk_LegyenKifizetettAllapotu.Name = "chk_LegyenKifizetettAllapotu"
        Me.chk_LegyenKifizetettAllapotu.TabIndex = 1
        Me.chk_LegyenKifizetettAllapotu.Text = "Az eredeti és az érvénytelenítő bizonylat is legyen kifizetett állapotú"
        Me.chk_NeNyomtasson.AutoSize = True
        Me.chk_NeNyomtasson.Location = New System.Drawing.Point(16, 120)
        Me.chk_NeNyomtasson.Name = "chk_NeNyomtasson"
        Me.chk_NeNyomtasson.TabIndex = 2
        Me.chk_NeNyomtasson.Text = "Ne nyomtassa ki az érvénytelenítő bizonylatot"
        '
        Me.grp_Hazipenztar.Controls.Add(Me.chk_KpMozgas)
        Me.grp_Hazipenztar.Controls.Add(Me.cmb_Hazipenztar)
        Me.grp_Hazipenztar.Location = New System.Drawing.Point(16, 184)
        Me.grp_Hazipenztar.Name = "grp_Hazipenztar"
        Me.grp_Hazipenztar.Size = New System.Drawing.Size(560, 56)
        Me.grp_Hazipenztar.TabIndex = 1
        Me.grp_Hazipenztar.TabStop = False
        Me.grp_Hazipenztar.Text = "Házipénztár"
        Me.chk_KpMozgas.AutoSize = True
        Me.chk_KpMozgas.Location = New System.Drawing.Point(16, 24)
        Me.chk_KpMozgas.Name = "chk_KpMozgas"
        Me.chk_KpMozgas.TabIndex = 0
        Me.chk_KpMozgas.Text = "Készpénz visszafizetés (kiadási pénztárbizonylat):"
        Me.cmb_Hazipenztar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Hazipenztar.Location = New System.Drawing.Point(300, 22)
        Me.cmb_Hazipenztar.Name = "cmb_Hazipenztar"
        Me.cmb_Hazipenztar.Size = New System.Drawing.Size(244, 21)
        Me.cmb_Hazipenztar.TabIndex = 1
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(311, 252)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(447, 252)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Érvénytelenítés"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Ellentétes előjelű érvénytelenítő bizonylat készítése, az eredeti érvénytelenné válik.")
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(592, 312)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grp_Hazipenztar)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_BizonylatMuveletek_SzamlaErvenytelenites"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Érvénytelenítés"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_Hazipenztar.ResumeLayout(False)
        Me.grp_Hazipenztar.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Bizonylat As System.Windows.Forms.Label
    Friend WithEvents lbl_Ertek As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_ErvSzamlaTeljDatuma As System.Windows.Forms.DateTimePicker
    Friend WithEvents chk_LegyenKifizetettAllapotu As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NeNyomtasson As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Hazipenztar As System.Windows.Forms.GroupBox
    Friend WithEvents chk_KpMozgas As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Hazipenztar As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
