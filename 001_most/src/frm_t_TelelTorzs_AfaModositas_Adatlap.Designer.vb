<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_TelelTorzs_AfaModositas_Adatlap
    Inherits System.Windows.Forms.Form

    'Form felülbírálja a Dispose metódust a komponens lista eltakarításához.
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

    'Szükséges a Windows Form-tervezőhöz
    Private components As System.ComponentModel.IContainer

    'MEGJEGYZÉS: a következő eljárás szükséges a Windows Form-tervezőhöz
    'Windows Form-tervezővel módosítható.  
    'Ne módosítsa a kódszerkesztővel.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdo_NekerekitseBruttot = New System.Windows.Forms.RadioButton()
        Me.rdo_BruttotEgeszrekerekit = New System.Windows.Forms.RadioButton()
        Me.rdo_OtForintrakerekit = New System.Windows.Forms.RadioButton()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.rdo_BruttoMarad = New System.Windows.Forms.RadioButton()
        Me.rdo_NettoMarad = New System.Windows.Forms.RadioButton()
        Me.cmb_AfaKulcs = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(474, 419)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Usr_InfoText1)
        Me.TabPage1.Controls.Add(Me.rdo_BruttoMarad)
        Me.TabPage1.Controls.Add(Me.rdo_NettoMarad)
        Me.TabPage1.Controls.Add(Me.cmb_AfaKulcs)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(466, 393)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdo_NekerekitseBruttot)
        Me.GroupBox1.Controls.Add(Me.rdo_BruttotEgeszrekerekit)
        Me.GroupBox1.Controls.Add(Me.rdo_OtForintrakerekit)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 136)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bruttó ár kerekítésének módja"
        '
        'rdo_NekerekitseBruttot
        '
        Me.rdo_NekerekitseBruttot.AutoSize = True
        Me.rdo_NekerekitseBruttot.Checked = True
        Me.rdo_NekerekitseBruttot.Location = New System.Drawing.Point(24, 40)
        Me.rdo_NekerekitseBruttot.Name = "rdo_NekerekitseBruttot"
        Me.rdo_NekerekitseBruttot.Size = New System.Drawing.Size(162, 17)
        Me.rdo_NekerekitseBruttot.TabIndex = 2
        Me.rdo_NekerekitseBruttot.TabStop = True
        Me.rdo_NekerekitseBruttot.Text = "Ne kerekítse a bruttó értéket"
        Me.rdo_NekerekitseBruttot.UseVisualStyleBackColor = True
        '
        'rdo_BruttotEgeszrekerekit
        '
        Me.rdo_BruttotEgeszrekerekit.AutoSize = True
        Me.rdo_BruttotEgeszrekerekit.Location = New System.Drawing.Point(24, 88)
        Me.rdo_BruttotEgeszrekerekit.Name = "rdo_BruttotEgeszrekerekit"
        Me.rdo_BruttotEgeszrekerekit.Size = New System.Drawing.Size(390, 17)
        Me.rdo_BruttotEgeszrekerekit.TabIndex = 1
        Me.rdo_BruttotEgeszrekerekit.Text = "A bruttó eladási ár legyen egészre kerekítve és abból számolja vissza a nettót"
        Me.rdo_BruttotEgeszrekerekit.UseVisualStyleBackColor = True
        '
        'rdo_OtForintrakerekit
        '
        Me.rdo_OtForintrakerekit.AutoSize = True
        Me.rdo_OtForintrakerekit.Location = New System.Drawing.Point(24, 64)
        Me.rdo_OtForintrakerekit.Name = "rdo_OtForintrakerekit"
        Me.rdo_OtForintrakerekit.Size = New System.Drawing.Size(240, 17)
        Me.rdo_OtForintrakerekit.TabIndex = 0
        Me.rdo_OtForintrakerekit.Text = "A bruttó eladási ár legyen 5 forintra kerekítve."
        Me.rdo_OtForintrakerekit.UseVisualStyleBackColor = True
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(3, 302)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(460, 88)
        Me.Usr_InfoText1.Szoveg = "Tételek ÁFA kulcsának átállítása csoportosan. Az átállítás során meghatározható, h" &
    "ogy a nezttó vagy a bruttó ár legyen az alap, azaz melyik ne változzon az ÁFA ku" &
    "lcsának átállításakor."
        Me.Usr_InfoText1.TabIndex = 7
        '
        'rdo_BruttoMarad
        '
        Me.rdo_BruttoMarad.AutoSize = True
        Me.rdo_BruttoMarad.Location = New System.Drawing.Point(16, 96)
        Me.rdo_BruttoMarad.Name = "rdo_BruttoMarad"
        Me.rdo_BruttoMarad.Size = New System.Drawing.Size(174, 17)
        Me.rdo_BruttoMarad.TabIndex = 5
        Me.rdo_BruttoMarad.Text = "A bruttó ár maradjon változatlan"
        Me.rdo_BruttoMarad.UseVisualStyleBackColor = True
        '
        'rdo_NettoMarad
        '
        Me.rdo_NettoMarad.AutoSize = True
        Me.rdo_NettoMarad.Checked = True
        Me.rdo_NettoMarad.Location = New System.Drawing.Point(16, 72)
        Me.rdo_NettoMarad.Name = "rdo_NettoMarad"
        Me.rdo_NettoMarad.Size = New System.Drawing.Size(171, 17)
        Me.rdo_NettoMarad.TabIndex = 4
        Me.rdo_NettoMarad.TabStop = True
        Me.rdo_NettoMarad.Text = "A nettó ár maradjon változatlan"
        Me.rdo_NettoMarad.UseVisualStyleBackColor = True
        '
        'cmb_AfaKulcs
        '
        Me.cmb_AfaKulcs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AfaKulcs.FormattingEnabled = True
        Me.cmb_AfaKulcs.Location = New System.Drawing.Point(16, 32)
        Me.cmb_AfaKulcs.Name = "cmb_AfaKulcs"
        Me.cmb_AfaKulcs.Size = New System.Drawing.Size(256, 21)
        Me.cmb_AfaKulcs.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Új ÁFA kulcs kiválasztása:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(224, 499)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(360, 499)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(224, 451)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(360, 451)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 31
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 526)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(504, 22)
        Me.StatusStrip1.TabIndex = 35
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_TelelTorzs_AfaModositas_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(504, 548)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_t_TelelTorzs_AfaModositas_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_t_TelelTorzs_AfaModositas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents cmb_AfaKulcs As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents rdo_BruttoMarad As RadioButton
    Friend WithEvents rdo_NettoMarad As RadioButton
    Friend WithEvents Usr_InfoText1 As usr_InfoText
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rdo_BruttotEgeszrekerekit As RadioButton
    Friend WithEvents rdo_OtForintrakerekit As RadioButton
    Friend WithEvents rdo_NekerekitseBruttot As RadioButton
End Class
