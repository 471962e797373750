<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmb_KerekitesiLepcso = New System.Windows.Forms.ComboBox()
        Me.rdo_KerekBrutto = New System.Windows.Forms.RadioButton()
        Me.rdo_KerekNetto = New System.Windows.Forms.RadioButton()
        Me.nud_ArvaltozasSz = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_ArvaltozasSz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(413, 423)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(549, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(413, 375)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 38
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(549, 375)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 39
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.nud_ArvaltozasSz)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(664, 348)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(25, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(607, 37)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Kijelölt tételek eladási árainak egységes szorzása százalékkal. A 20 húsz százaléka" & _
    " áremelést jelent, míg a -15 tizenöt százalék árcsokkentést jelent. 0% megadásáva" & _
    "l kizárólag kerekítés történik."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmb_KerekitesiLepcso)
        Me.GroupBox2.Controls.Add(Me.rdo_KerekBrutto)
        Me.GroupBox2.Controls.Add(Me.rdo_KerekNetto)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 190)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kerekítés"
        '
        'cmb_KerekitesiLepcso
        '
        Me.cmb_KerekitesiLepcso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KerekitesiLepcso.FormattingEnabled = True
        Me.cmb_KerekitesiLepcso.Items.AddRange(New Object() {"1", "5", "100", "500", "1000"})
        Me.cmb_KerekitesiLepcso.Location = New System.Drawing.Point(16, 96)
        Me.cmb_KerekitesiLepcso.Name = "cmb_KerekitesiLepcso"
        Me.cmb_KerekitesiLepcso.Size = New System.Drawing.Size(120, 21)
        Me.cmb_KerekitesiLepcso.TabIndex = 2
        '
        'rdo_KerekBrutto
        '
        Me.rdo_KerekBrutto.AutoSize = True
        Me.rdo_KerekBrutto.Location = New System.Drawing.Point(17, 51)
        Me.rdo_KerekBrutto.Name = "rdo_KerekBrutto"
        Me.rdo_KerekBrutto.Size = New System.Drawing.Size(218, 17)
        Me.rdo_KerekBrutto.TabIndex = 1
        Me.rdo_KerekBrutto.Text = "Bruttó eladási egységár legyen kerekítve"
        Me.rdo_KerekBrutto.UseVisualStyleBackColor = True
        '
        'rdo_KerekNetto
        '
        Me.rdo_KerekNetto.AutoSize = True
        Me.rdo_KerekNetto.Checked = True
        Me.rdo_KerekNetto.Location = New System.Drawing.Point(17, 28)
        Me.rdo_KerekNetto.Name = "rdo_KerekNetto"
        Me.rdo_KerekNetto.Size = New System.Drawing.Size(216, 17)
        Me.rdo_KerekNetto.TabIndex = 0
        Me.rdo_KerekNetto.TabStop = True
        Me.rdo_KerekNetto.Text = "Nettó eladási egységár legyen kerekítve"
        Me.rdo_KerekNetto.UseVisualStyleBackColor = True
        '
        'nud_ArvaltozasSz
        '
        Me.nud_ArvaltozasSz.Location = New System.Drawing.Point(28, 49)
        Me.nud_ArvaltozasSz.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_ArvaltozasSz.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_ArvaltozasSz.Name = "nud_ArvaltozasSz"
        Me.nud_ArvaltozasSz.Size = New System.Drawing.Size(120, 20)
        Me.nud_ArvaltozasSz.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Eladási árváltoztatás mértéke százalékban:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(187, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Kerekítés a legközelebbi többszörösre"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(398, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Az általános kerekítési szabályoknak megfelelően (0,5-től felfelé, egyébként lefe" & _
    "lé)."
        '
        'frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(690, 450)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap"
        Me.Text = "frm_t_Torzskarbantarto_EladasiArszorzo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_ArvaltozasSz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rdo_KerekBrutto As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_KerekNetto As System.Windows.Forms.RadioButton
    Friend WithEvents nud_ArvaltozasSz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmb_KerekitesiLepcso As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
