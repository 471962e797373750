<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat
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
        Me.lbl_Ugyfel = New System.Windows.Forms.Label()
        Me.lbl_Tomb = New System.Windows.Forms.Label()
        Me.grp_Nyomtatas = New System.Windows.Forms.GroupBox()
        Me.chk_Nyomtassa = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_ElsoPldPrinter = New System.Windows.Forms.ComboBox()
        Me.cmb_ElsoPldTalca = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_SajatPeldanyokSzama = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_TobbiPldPrinter = New System.Windows.Forms.ComboBox()
        Me.cmb_TobbiPldTalca = New System.Windows.Forms.ComboBox()
        Me.lbl_CsekkesNyomtatas = New System.Windows.Forms.Label()
        Me.grp_UgyfelPeldany = New System.Windows.Forms.GroupBox()
        Me.cmb_UgyfelPeldanyanakKezelese = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_Email = New System.Windows.Forms.ComboBox()
        Me.grp_Hazipenztar = New System.Windows.Forms.GroupBox()
        Me.cmb_Hazipenztar = New System.Windows.Forms.ComboBox()
        Me.chk_HazipenztarBizonylatNyomtatasa = New System.Windows.Forms.CheckBox()
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb = New usr_Info_label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Nyomtatas.SuspendLayout()
        CType(Me.nud_SajatPeldanyokSzama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_UgyfelPeldany.SuspendLayout()
        Me.grp_Hazipenztar.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.lbl_Ugyfel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ugyfel.Location = New System.Drawing.Point(16, 8)
        Me.lbl_Ugyfel.Name = "lbl_Ugyfel"
        Me.lbl_Ugyfel.Size = New System.Drawing.Size(620, 16)
        Me.lbl_Ugyfel.TabIndex = 0
        Me.lbl_Tomb.Location = New System.Drawing.Point(16, 26)
        Me.lbl_Tomb.Name = "lbl_Tomb"
        Me.lbl_Tomb.Size = New System.Drawing.Size(620, 16)
        Me.lbl_Tomb.TabIndex = 1
        '
        Me.grp_Nyomtatas.Controls.Add(Me.chk_Nyomtassa)
        Me.grp_Nyomtatas.Controls.Add(Me.Label1)
        Me.grp_Nyomtatas.Controls.Add(Me.cmb_ElsoPldPrinter)
        Me.grp_Nyomtatas.Controls.Add(Me.cmb_ElsoPldTalca)
        Me.grp_Nyomtatas.Controls.Add(Me.Label2)
        Me.grp_Nyomtatas.Controls.Add(Me.nud_SajatPeldanyokSzama)
        Me.grp_Nyomtatas.Controls.Add(Me.Label3)
        Me.grp_Nyomtatas.Controls.Add(Me.cmb_TobbiPldPrinter)
        Me.grp_Nyomtatas.Controls.Add(Me.cmb_TobbiPldTalca)
        Me.grp_Nyomtatas.Controls.Add(Me.lbl_CsekkesNyomtatas)
        Me.grp_Nyomtatas.Location = New System.Drawing.Point(16, 48)
        Me.grp_Nyomtatas.Name = "grp_Nyomtatas"
        Me.grp_Nyomtatas.Size = New System.Drawing.Size(620, 168)
        Me.grp_Nyomtatas.TabIndex = 2
        Me.grp_Nyomtatas.TabStop = False
        Me.grp_Nyomtatas.Text = "Nyomtatás"
        Me.chk_Nyomtassa.AutoSize = True
        Me.chk_Nyomtassa.Location = New System.Drawing.Point(16, 20)
        Me.chk_Nyomtassa.Name = "chk_Nyomtassa"
        Me.chk_Nyomtassa.Size = New System.Drawing.Size(190, 17)
        Me.chk_Nyomtassa.TabIndex = 0
        Me.chk_Nyomtassa.Text = "Első (ügyfél) példány nyomtatása"
        Me.ToolTip1.SetToolTip(Me.chk_Nyomtassa, "Kikapcsolva az első példány nem kerül kinyomtatásra, a saját példányok igen.")
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Első példány nyomtatója és tálcája:"
        Me.cmb_ElsoPldPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ElsoPldPrinter.Location = New System.Drawing.Point(16, 60)
        Me.cmb_ElsoPldPrinter.Name = "cmb_ElsoPldPrinter"
        Me.cmb_ElsoPldPrinter.Size = New System.Drawing.Size(360, 21)
        Me.cmb_ElsoPldPrinter.TabIndex = 1
        Me.cmb_ElsoPldTalca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ElsoPldTalca.Location = New System.Drawing.Point(384, 60)
        Me.cmb_ElsoPldTalca.Name = "cmb_ElsoPldTalca"
        Me.cmb_ElsoPldTalca.Size = New System.Drawing.Size(220, 21)
        Me.cmb_ElsoPldTalca.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Saját példányok száma:"
        Me.nud_SajatPeldanyokSzama.Location = New System.Drawing.Point(160, 88)
        Me.nud_SajatPeldanyokSzama.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nud_SajatPeldanyokSzama.Name = "nud_SajatPeldanyokSzama"
        Me.nud_SajatPeldanyokSzama.Size = New System.Drawing.Size(60, 20)
        Me.nud_SajatPeldanyokSzama.TabIndex = 3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "További példányok nyomtatója és tálcája:"
        Me.cmb_TobbiPldPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TobbiPldPrinter.Location = New System.Drawing.Point(16, 130)
        Me.cmb_TobbiPldPrinter.Name = "cmb_TobbiPldPrinter"
        Me.cmb_TobbiPldPrinter.Size = New System.Drawing.Size(360, 21)
        Me.cmb_TobbiPldPrinter.TabIndex = 4
        Me.cmb_TobbiPldTalca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TobbiPldTalca.Location = New System.Drawing.Point(384, 130)
        Me.cmb_TobbiPldTalca.Name = "cmb_TobbiPldTalca"
        Me.cmb_TobbiPldTalca.Size = New System.Drawing.Size(220, 21)
        Me.cmb_TobbiPldTalca.TabIndex = 5
        Me.lbl_CsekkesNyomtatas.AutoSize = True
        Me.lbl_CsekkesNyomtatas.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_CsekkesNyomtatas.Location = New System.Drawing.Point(240, 90)
        Me.lbl_CsekkesNyomtatas.Name = "lbl_CsekkesNyomtatas"
        Me.lbl_CsekkesNyomtatas.Text = "A bizonylattal együtt sárga csekk is nyomtatásra kerül."
        Me.lbl_CsekkesNyomtatas.Visible = False
        '
        Me.grp_UgyfelPeldany.Controls.Add(Me.cmb_UgyfelPeldanyanakKezelese)
        Me.grp_UgyfelPeldany.Controls.Add(Me.Label4)
        Me.grp_UgyfelPeldany.Controls.Add(Me.cmb_Email)
        Me.grp_UgyfelPeldany.Location = New System.Drawing.Point(16, 224)
        Me.grp_UgyfelPeldany.Name = "grp_UgyfelPeldany"
        Me.grp_UgyfelPeldany.Size = New System.Drawing.Size(620, 72)
        Me.grp_UgyfelPeldany.TabIndex = 3
        Me.grp_UgyfelPeldany.TabStop = False
        Me.grp_UgyfelPeldany.Text = "Ügyfél példányának kezelése"
        Me.cmb_UgyfelPeldanyanakKezelese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_UgyfelPeldanyanakKezelese.Items.AddRange(New Object() {"Nyomtatás", "Küldés emailben (pdf)", "Távszámla küldése", "E-számla küldése", "EDI küldés"})
        Me.cmb_UgyfelPeldanyanakKezelese.Location = New System.Drawing.Point(16, 36)
        Me.cmb_UgyfelPeldanyanakKezelese.Name = "cmb_UgyfelPeldanyanakKezelese"
        Me.cmb_UgyfelPeldanyanakKezelese.Size = New System.Drawing.Size(220, 21)
        Me.cmb_UgyfelPeldanyanakKezelese.TabIndex = 0
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(248, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Email cím (több cím ; jellel elválasztva):"
        Me.cmb_Email.Location = New System.Drawing.Point(248, 36)
        Me.cmb_Email.Name = "cmb_Email"
        Me.cmb_Email.Size = New System.Drawing.Size(356, 21)
        Me.cmb_Email.TabIndex = 1
        '
        Me.grp_Hazipenztar.Controls.Add(Me.cmb_Hazipenztar)
        Me.grp_Hazipenztar.Controls.Add(Me.chk_HazipenztarBizonylatNyomtatasa)
        Me.grp_Hazipenztar.Location = New System.Drawing.Point(16, 304)
        Me.grp_Hazipenztar.Name = "grp_Hazipenztar"
        Me.grp_Hazipenztar.Size = New System.Drawing.Size(620, 56)
        Me.grp_Hazipenztar.TabIndex = 4
        Me.grp_Hazipenztar.TabStop = False
        Me.grp_Hazipenztar.Text = "Házipénztár"
        Me.cmb_Hazipenztar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Hazipenztar.Location = New System.Drawing.Point(16, 22)
        Me.cmb_Hazipenztar.Name = "cmb_Hazipenztar"
        Me.cmb_Hazipenztar.Size = New System.Drawing.Size(360, 21)
        Me.cmb_Hazipenztar.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Hazipenztar, "Házipénztár bizonylat létrehozása a kiválasztott pénztárban.")
        Me.chk_HazipenztarBizonylatNyomtatasa.AutoSize = True
        Me.chk_HazipenztarBizonylatNyomtatasa.Checked = True
        Me.chk_HazipenztarBizonylatNyomtatasa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_HazipenztarBizonylatNyomtatasa.Location = New System.Drawing.Point(392, 24)
        Me.chk_HazipenztarBizonylatNyomtatasa.Name = "chk_HazipenztarBizonylatNyomtatasa"
        Me.chk_HazipenztarBizonylatNyomtatasa.TabIndex = 1
        Me.chk_HazipenztarBizonylatNyomtatasa.Text = "Pénztárbizonylat nyomtatása"
        '
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Location = New System.Drawing.Point(16, 368)
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Name = "Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb"
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Size = New System.Drawing.Size(340, 64)
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Szoveg = ""
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.TabIndex = 5
        Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Visible = False
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(372, 376)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(508, 376)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 6
        Me.cmd_Rendben.Text = "Rögzít és nyomtat"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "A bizonylat végleges rögzítése, sorszámozása, nyomtatása és/vagy továbbítása.")
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(652, 436)
        Me.Controls.Add(Me.lbl_Ugyfel)
        Me.Controls.Add(Me.lbl_Tomb)
        Me.Controls.Add(Me.grp_Nyomtatas)
        Me.Controls.Add(Me.grp_UgyfelPeldany)
        Me.Controls.Add(Me.grp_Hazipenztar)
        Me.Controls.Add(Me.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatRogzitese_RogzitEsNyomtat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bizonylat rögzítése és nyomtatása"
        Me.grp_Nyomtatas.ResumeLayout(False)
        Me.grp_Nyomtatas.PerformLayout()
        CType(Me.nud_SajatPeldanyokSzama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_UgyfelPeldany.ResumeLayout(False)
        Me.grp_UgyfelPeldany.PerformLayout()
        Me.grp_Hazipenztar.ResumeLayout(False)
        Me.grp_Hazipenztar.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Ugyfel As System.Windows.Forms.Label
    Friend WithEvents lbl_Tomb As System.Windows.Forms.Label
    Friend WithEvents grp_Nyomtatas As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Nyomtassa As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_ElsoPldPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_ElsoPldTalca As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nud_SajatPeldanyokSzama As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_TobbiPldPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_TobbiPldTalca As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_CsekkesNyomtatas As System.Windows.Forms.Label
    Friend WithEvents grp_UgyfelPeldany As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_UgyfelPeldanyanakKezelese As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_Email As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Hazipenztar As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Hazipenztar As System.Windows.Forms.ComboBox
    Friend WithEvents chk_HazipenztarBizonylatNyomtatasa As System.Windows.Forms.CheckBox
    Friend WithEvents Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb As usr_Info_label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
