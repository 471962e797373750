<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_TelelTorzs_TP2TR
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_CelSzerver = New System.Windows.Forms.Label()
        Me.txt_CelSzerver = New System.Windows.Forms.TextBox()
        Me.lbl_CelAdatbazis = New System.Windows.Forms.Label()
        Me.txt_CelAdatbazis = New System.Windows.Forms.TextBox()
        Me.grp_Tetelek = New System.Windows.Forms.GroupBox()
        Me.rdo_Kijelolt = New System.Windows.Forms.RadioButton()
        Me.rdo_Osszes = New System.Windows.Forms.RadioButton()
        Me.chk_UjTetelek = New System.Windows.Forms.CheckBox()
        Me.chk_Arak = New System.Windows.Forms.CheckBox()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Tetelek.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(536, 300)
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_CelSzerver)
        Me.TabPage1.Controls.Add(Me.txt_CelSzerver)
        Me.TabPage1.Controls.Add(Me.lbl_CelAdatbazis)
        Me.TabPage1.Controls.Add(Me.txt_CelAdatbazis)
        Me.TabPage1.Controls.Add(Me.grp_Tetelek)
        Me.TabPage1.Controls.Add(Me.chk_UjTetelek)
        Me.TabPage1.Controls.Add(Me.chk_Arak)
        Me.TabPage1.Controls.Add(Me.lbl_Info)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Text = "Küldés"
        '
        'lbl_CelSzerver
        '
        Me.lbl_CelSzerver.Location = New System.Drawing.Point(12, 10)
        Me.lbl_CelSzerver.Name = "lbl_CelSzerver"
        Me.lbl_CelSzerver.Size = New System.Drawing.Size(240, 16)
        Me.lbl_CelSzerver.Text = "Cél (ObnoVik) PostgreSQL szerver:"
        '
        'txt_CelSzerver
        '
        Me.txt_CelSzerver.Location = New System.Drawing.Point(12, 26)
        Me.txt_CelSzerver.Name = "txt_CelSzerver"
        Me.txt_CelSzerver.Size = New System.Drawing.Size(240, 20)
        Me.txt_CelSzerver.MaxLength = 100
        Me.ToolTip1.SetToolTip(Me.txt_CelSzerver, "A cél adatbázis szervere, ugyanazzal a felhasználóval és jelszóval, mint a jelenlegi kapcsolat.")
        '
        'lbl_CelAdatbazis
        '
        Me.lbl_CelAdatbazis.Location = New System.Drawing.Point(268, 10)
        Me.lbl_CelAdatbazis.Name = "lbl_CelAdatbazis"
        Me.lbl_CelAdatbazis.Size = New System.Drawing.Size(240, 16)
        Me.lbl_CelAdatbazis.Text = "Cél (ObnoVik) adatbázis neve:"
        '
        'txt_CelAdatbazis
        '
        Me.txt_CelAdatbazis.Location = New System.Drawing.Point(268, 26)
        Me.txt_CelAdatbazis.Name = "txt_CelAdatbazis"
        Me.txt_CelAdatbazis.Size = New System.Drawing.Size(240, 20)
        Me.txt_CelAdatbazis.MaxLength = 100
        '
        'grp_Tetelek
        '
        Me.grp_Tetelek.Controls.Add(Me.rdo_Kijelolt)
        Me.grp_Tetelek.Controls.Add(Me.rdo_Osszes)
        Me.grp_Tetelek.Location = New System.Drawing.Point(12, 56)
        Me.grp_Tetelek.Name = "grp_Tetelek"
        Me.grp_Tetelek.Size = New System.Drawing.Size(496, 70)
        Me.grp_Tetelek.Text = "Küldendő tételek"
        '
        'rdo_Kijelolt
        '
        Me.rdo_Kijelolt.Location = New System.Drawing.Point(12, 20)
        Me.rdo_Kijelolt.Name = "rdo_Kijelolt"
        Me.rdo_Kijelolt.Size = New System.Drawing.Size(460, 17)
        Me.rdo_Kijelolt.UseVisualStyleBackColor = True
        Me.rdo_Kijelolt.Text = "A törzsben kijelölt tételek"
        '
        'rdo_Osszes
        '
        Me.rdo_Osszes.Location = New System.Drawing.Point(12, 42)
        Me.rdo_Osszes.Name = "rdo_Osszes"
        Me.rdo_Osszes.Size = New System.Drawing.Size(460, 17)
        Me.rdo_Osszes.UseVisualStyleBackColor = True
        Me.rdo_Osszes.Text = "Minden aktív tétel"
        '
        'chk_UjTetelek
        '
        Me.chk_UjTetelek.Location = New System.Drawing.Point(12, 136)
        Me.chk_UjTetelek.Name = "chk_UjTetelek"
        Me.chk_UjTetelek.Size = New System.Drawing.Size(496, 17)
        Me.chk_UjTetelek.Checked = True
        Me.chk_UjTetelek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_UjTetelek.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.chk_UjTetelek, "A cél adatbázisban nem található tételek felvitele (megnevezés, cikkszám, besorolás, ÁFA, mértékegység, csoport, árak).")
        Me.chk_UjTetelek.Text = "Hiányzó tételek felvitele"
        '
        'chk_Arak
        '
        Me.chk_Arak.Location = New System.Drawing.Point(12, 160)
        Me.chk_Arak.Name = "chk_Arak"
        Me.chk_Arak.Size = New System.Drawing.Size(496, 17)
        Me.chk_Arak.Checked = True
        Me.chk_Arak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Arak.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.chk_Arak, "A cél adatbázis meglévő tételeinek eladási nettó és bruttó ára, hivatalos listaára és pénzneme.")
        Me.chk_Arak.Text = "Meglévő tételek árainak frissítése"
        '
        'lbl_Info
        '
        Me.lbl_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Info.Location = New System.Drawing.Point(12, 186)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(496, 36)
        Me.lbl_Info.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lbl_Info.Text = "A tételek a tétel kiválasztásához beállított kulcsmező (megnevezés vagy cikkszám) szerint párosulnak."
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Location = New System.Drawing.Point(283, 324)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(419, 324)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Text = "Küldés"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(283, 372)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Text = "ESC"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(419, 372)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 16)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Text = "ENTER"
        '
        'ToolTip1
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_TelelTorzs_TP2TR
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm_t_TelelTorzs_TP2TR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_t_TelelTorzs_TP2TR"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grp_Tetelek.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents lbl_CelSzerver As Label
    Friend WithEvents txt_CelSzerver As TextBox
    Friend WithEvents lbl_CelAdatbazis As Label
    Friend WithEvents txt_CelAdatbazis As TextBox
    Friend WithEvents grp_Tetelek As GroupBox
    Friend WithEvents rdo_Kijelolt As RadioButton
    Friend WithEvents rdo_Osszes As RadioButton
    Friend WithEvents chk_UjTetelek As CheckBox
    Friend WithEvents chk_Arak As CheckBox
    Friend WithEvents lbl_Info As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
