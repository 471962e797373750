<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_GrafikonEsTablazat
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
        Me.grp_Datum = New System.Windows.Forms.GroupBox()
        Me.dtp_Tol = New System.Windows.Forms.DateTimePicker()
        Me.dtp_Ig = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Idoszak = New System.Windows.Forms.Label()
        Me.cmb_Idoszak = New System.Windows.Forms.ComboBox()
        Me.grp_Szuro = New System.Windows.Forms.GroupBox()
        Me.cmb_SzuroMezo = New System.Windows.Forms.ComboBox()
        Me.txt_SzuroErtek = New System.Windows.Forms.TextBox()
        Me.cmd_Frissites = New System.Windows.Forms.Button()
        Me.lbl_Szures = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_Grafikon = New System.Windows.Forms.TabPage()
        Me.Usr_GrafikonMegjelenito1 = New most.usr_GrafikonMegjelenito()
        Me.tp_Tablazat = New System.Windows.Forms.TabPage()
        Me.grd_Tablazat = New System.Windows.Forms.DataGridView()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Datum.SuspendLayout()
        Me.grp_Szuro.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tp_Grafikon.SuspendLayout()
        Me.tp_Tablazat.SuspendLayout()
        CType(Me.grd_Tablazat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.grp_Datum.Controls.Add(Me.dtp_Tol)
        Me.grp_Datum.Controls.Add(Me.dtp_Ig)
        Me.grp_Datum.Controls.Add(Me.lbl_Idoszak)
        Me.grp_Datum.Controls.Add(Me.cmb_Idoszak)
        Me.grp_Datum.Location = New System.Drawing.Point(16, 8)
        Me.grp_Datum.Name = "grp_Datum"
        Me.grp_Datum.Size = New System.Drawing.Size(440, 52)
        Me.grp_Datum.TabIndex = 0
        Me.grp_Datum.TabStop = False
        Me.grp_Datum.Text = "Időszak"
        Me.dtp_Tol.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Tol.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Tol.Location = New System.Drawing.Point(12, 20)
        Me.dtp_Tol.Name = "dtp_Tol"
        Me.dtp_Tol.Size = New System.Drawing.Size(100, 20)
        Me.dtp_Tol.TabIndex = 0
        Me.dtp_Ig.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Ig.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Ig.Location = New System.Drawing.Point(120, 20)
        Me.dtp_Ig.Name = "dtp_Ig"
        Me.dtp_Ig.Size = New System.Drawing.Size(100, 20)
        Me.dtp_Ig.TabIndex = 1
        Me.lbl_Idoszak.AutoSize = True
        Me.lbl_Idoszak.Location = New System.Drawing.Point(232, 24)
        Me.lbl_Idoszak.Name = "lbl_Idoszak"
        Me.lbl_Idoszak.Text = "Összesítés:"
        Me.cmb_Idoszak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Idoszak.Items.AddRange(New Object() {"Napi", "Heti", "Havi", "Éves"})
        Me.cmb_Idoszak.Location = New System.Drawing.Point(300, 20)
        Me.cmb_Idoszak.Name = "cmb_Idoszak"
        Me.cmb_Idoszak.Size = New System.Drawing.Size(128, 21)
        Me.cmb_Idoszak.TabIndex = 2
        '
        Me.grp_Szuro.Controls.Add(Me.cmb_SzuroMezo)
        Me.grp_Szuro.Controls.Add(Me.txt_SzuroErtek)
        Me.grp_Szuro.Location = New System.Drawing.Point(464, 8)
        Me.grp_Szuro.Name = "grp_Szuro"
        Me.grp_Szuro.Size = New System.Drawing.Size(400, 52)
        Me.grp_Szuro.TabIndex = 1
        Me.grp_Szuro.TabStop = False
        Me.grp_Szuro.Text = "Szűrés"
        Me.grp_Szuro.Visible = False
        Me.cmb_SzuroMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_SzuroMezo.Location = New System.Drawing.Point(12, 20)
        Me.cmb_SzuroMezo.Name = "cmb_SzuroMezo"
        Me.cmb_SzuroMezo.Size = New System.Drawing.Size(180, 21)
        Me.cmb_SzuroMezo.TabIndex = 0
        Me.txt_SzuroErtek.Location = New System.Drawing.Point(200, 20)
        Me.txt_SzuroErtek.Name = "txt_SzuroErtek"
        Me.txt_SzuroErtek.Size = New System.Drawing.Size(188, 20)
        Me.txt_SzuroErtek.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_SzuroErtek, "A kiválasztott mező ezt a szövegrészt tartalmazza.")
        Me.cmd_Frissites.Location = New System.Drawing.Point(872, 14)
        Me.cmd_Frissites.Name = "cmd_Frissites"
        Me.cmd_Frissites.Size = New System.Drawing.Size(110, 44)
        Me.cmd_Frissites.TabIndex = 2
        Me.cmd_Frissites.Text = "Frissítés"
        Me.cmd_Frissites.UseVisualStyleBackColor = True
        Me.lbl_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Szures.Location = New System.Drawing.Point(16, 64)
        Me.lbl_Szures.Name = "lbl_Szures"
        Me.lbl_Szures.Size = New System.Drawing.Size(968, 16)
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_Grafikon)
        Me.TabControl1.Controls.Add(Me.tp_Tablazat)
        Me.TabControl1.Location = New System.Drawing.Point(16, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(968, 448)
        Me.TabControl1.TabIndex = 3
        Me.tp_Grafikon.Controls.Add(Me.Usr_GrafikonMegjelenito1)
        Me.tp_Grafikon.Name = "tp_Grafikon"
        Me.tp_Grafikon.Text = "Grafikon"
        Me.tp_Grafikon.UseVisualStyleBackColor = True
        Me.Usr_GrafikonMegjelenito1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_GrafikonMegjelenito1.Name = "Usr_GrafikonMegjelenito1"
        Me.Usr_GrafikonMegjelenito1.TabIndex = 0
        Me.tp_Tablazat.Controls.Add(Me.grd_Tablazat)
        Me.tp_Tablazat.Name = "tp_Tablazat"
        Me.tp_Tablazat.Text = "Táblázat"
        Me.tp_Tablazat.UseVisualStyleBackColor = True
        Me.grd_Tablazat.AllowUserToAddRows = False
        Me.grd_Tablazat.AllowUserToDeleteRows = False
        Me.grd_Tablazat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grd_Tablazat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Tablazat.Name = "grd_Tablazat"
        Me.grd_Tablazat.ReadOnly = True
        Me.grd_Tablazat.TabIndex = 0
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Location = New System.Drawing.Point(855, 540)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.grp_Datum)
        Me.Controls.Add(Me.grp_Szuro)
        Me.Controls.Add(Me.cmd_Frissites)
        Me.Controls.Add(Me.lbl_Szures)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Name = "frm_x_GrafikonEsTablazat"
        Me.Text = "Grafikon és táblázat"
        Me.grp_Datum.ResumeLayout(False)
        Me.grp_Datum.PerformLayout()
        Me.grp_Szuro.ResumeLayout(False)
        Me.grp_Szuro.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tp_Grafikon.ResumeLayout(False)
        Me.tp_Tablazat.ResumeLayout(False)
        CType(Me.grd_Tablazat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Datum As System.Windows.Forms.GroupBox
    Friend WithEvents dtp_Tol As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_Ig As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Idoszak As System.Windows.Forms.Label
    Friend WithEvents cmb_Idoszak As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Szuro As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_SzuroMezo As System.Windows.Forms.ComboBox
    Friend WithEvents txt_SzuroErtek As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Frissites As System.Windows.Forms.Button
    Friend WithEvents lbl_Szures As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_Grafikon As System.Windows.Forms.TabPage
    Friend WithEvents Usr_GrafikonMegjelenito1 As most.usr_GrafikonMegjelenito
    Friend WithEvents tp_Tablazat As System.Windows.Forms.TabPage
    Friend WithEvents grd_Tablazat As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
