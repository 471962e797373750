<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_BizonylatMuveletek_ArajanlatTeljesites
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
        Me.lbl_Forras = New System.Windows.Forms.Label()
        Me.chk_Teljesitheto = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_CelTomb = New System.Windows.Forms.ComboBox()
        Me.grp_Masolas = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_Arfolyam = New System.Windows.Forms.NumericUpDown()
        Me.chk_NegativMennyiseg = New System.Windows.Forms.CheckBox()
        Me.chk_KetSorban = New System.Windows.Forms.CheckBox()
        Me.chk_ZaroszovegMasolasa = New System.Windows.Forms.CheckBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Masolas.SuspendLayout()
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.lbl_Forras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Forras.Location = New System.Drawing.Point(16, 12)
        Me.lbl_Forras.Name = "lbl_Forras"
        Me.lbl_Forras.Size = New System.Drawing.Size(560, 16)
        Me.chk_Teljesitheto.AutoSize = True
        Me.chk_Teljesitheto.Location = New System.Drawing.Point(16, 36)
        Me.chk_Teljesitheto.Name = "chk_Teljesitheto"
        Me.chk_Teljesitheto.TabIndex = 0
        Me.chk_Teljesitheto.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_Teljesitheto, "Köztes állapot: teljesítés új bizonylattal. Bejelölve / üresen: csak a bizonylat teljesíthető jelölése változik.")
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Céltömb:"
        Me.cmb_CelTomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CelTomb.Location = New System.Drawing.Point(16, 80)
        Me.cmb_CelTomb.Name = "cmb_CelTomb"
        Me.cmb_CelTomb.Size = New System.Drawing.Size(560, 21)
        Me.cmb_CelTomb.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_CelTomb, "Az új bizonylat ebbe a tömbbe készül.")
        '
        Me.grp_Masolas.Controls.Add(Me.Label2)
        Me.grp_Masolas.Controls.Add(Me.nud_Arfolyam)
        Me.grp_Masolas.Controls.Add(Me.chk_NegativMennyiseg)
        Me.grp_Masolas.Controls.Add(Me.chk_KetSorban)
        Me.grp_Masolas.Controls.Add(Me.chk_ZaroszovegMasolasa)
        Me.grp_Masolas.Location = New System.Drawing.Point(16, 112)
        Me.grp_Masolas.Name = "grp_Masolas"
        Me.grp_Masolas.Size = New System.Drawing.Size(560, 112)
        Me.grp_Masolas.TabIndex = 2
        Me.grp_Masolas.TabStop = False
        Me.grp_Masolas.Text = "Másolás beállításai"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Árfolyam (eltérő pénznemű céltömb esetén):"
        Me.nud_Arfolyam.DecimalPlaces = 4
        Me.nud_Arfolyam.Enabled = False
        Me.nud_Arfolyam.Location = New System.Drawing.Point(260, 22)
        Me.nud_Arfolyam.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_Arfolyam.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nud_Arfolyam.Name = "nud_Arfolyam"
        Me.nud_Arfolyam.Size = New System.Drawing.Size(100, 20)
        Me.nud_Arfolyam.TabIndex = 0
        Me.nud_Arfolyam.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.chk_NegativMennyiseg.AutoSize = True
        Me.chk_NegativMennyiseg.Location = New System.Drawing.Point(16, 50)
        Me.chk_NegativMennyiseg.Name = "chk_NegativMennyiseg"
        Me.chk_NegativMennyiseg.TabIndex = 1
        Me.chk_NegativMennyiseg.Text = "Mennyiségek -1-szerese (visszáru)"
        Me.chk_KetSorban.AutoSize = True
        Me.chk_KetSorban.Location = New System.Drawing.Point(16, 70)
        Me.chk_KetSorban.Name = "chk_KetSorban"
        Me.chk_KetSorban.TabIndex = 2
        Me.chk_KetSorban.Text = "Minden tétel két sorban, pozitív és negatív mennyiséggel"
        Me.chk_ZaroszovegMasolasa.AutoSize = True
        Me.chk_ZaroszovegMasolasa.Checked = True
        Me.chk_ZaroszovegMasolasa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ZaroszovegMasolasa.Location = New System.Drawing.Point(16, 90)
        Me.chk_ZaroszovegMasolasa.Name = "chk_ZaroszovegMasolasa"
        Me.chk_ZaroszovegMasolasa.TabIndex = 3
        Me.chk_ZaroszovegMasolasa.Text = "Bizonylatzáró szöveg másolása (különben az alapértelmezett)"
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(311, 236)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(447, 236)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 3
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(592, 296)
        Me.Controls.Add(Me.lbl_Forras)
        Me.Controls.Add(Me.chk_Teljesitheto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_CelTomb)
        Me.Controls.Add(Me.grp_Masolas)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_M_BizonylatMuveletek_ArajanlatTeljesites"
        Me.Text = "Bizonylat teljesítése"
        Me.grp_Masolas.ResumeLayout(False)
        Me.grp_Masolas.PerformLayout()
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Forras As System.Windows.Forms.Label
    Friend WithEvents chk_Teljesitheto As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_CelTomb As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Masolas As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nud_Arfolyam As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_NegativMennyiseg As System.Windows.Forms.CheckBox
    Friend WithEvents chk_KetSorban As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ZaroszovegMasolasa As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
