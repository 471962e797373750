<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_l_LemorzsolodasLekerdezes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_LemorzsolodasLekerdezes))
        Me.grp_Parameter = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_BizonylatTipus = New System.Windows.Forms.ComboBox()
        Me.chk_WebesUgyfelek = New System.Windows.Forms.CheckBox()
        Me.Usr_Info_label1 = New most.usr_Info_label()
        Me.chk_tetelre = New System.Windows.Forms.CheckBox()
        Me.chk_Ugyfelre = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UsrDtp_VizsgaltIdoszak = New most.usr_DatumTolIg()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grp_Parameter.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Parameter
        '
        Me.grp_Parameter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Parameter.Controls.Add(Me.Label2)
        Me.grp_Parameter.Controls.Add(Me.cmb_BizonylatTipus)
        Me.grp_Parameter.Controls.Add(Me.chk_WebesUgyfelek)
        Me.grp_Parameter.Controls.Add(Me.Usr_Info_label1)
        Me.grp_Parameter.Controls.Add(Me.chk_tetelre)
        Me.grp_Parameter.Controls.Add(Me.chk_Ugyfelre)
        Me.grp_Parameter.Controls.Add(Me.Label1)
        Me.grp_Parameter.Controls.Add(Me.UsrDtp_VizsgaltIdoszak)
        Me.grp_Parameter.Location = New System.Drawing.Point(12, 12)
        Me.grp_Parameter.Name = "grp_Parameter"
        Me.grp_Parameter.Size = New System.Drawing.Size(1376, 113)
        Me.grp_Parameter.TabIndex = 0
        Me.grp_Parameter.TabStop = False
        Me.grp_Parameter.Text = "Paraméter"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(605, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Bizonylat típus:"
        '
        'cmb_BizonylatTipus
        '
        Me.cmb_BizonylatTipus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTipus.FormattingEnabled = True
        Me.cmb_BizonylatTipus.Location = New System.Drawing.Point(608, 44)
        Me.cmb_BizonylatTipus.Name = "cmb_BizonylatTipus"
        Me.cmb_BizonylatTipus.Size = New System.Drawing.Size(164, 21)
        Me.cmb_BizonylatTipus.TabIndex = 6
        '
        'chk_WebesUgyfelek
        '
        Me.chk_WebesUgyfelek.AutoSize = True
        Me.chk_WebesUgyfelek.Checked = True
        Me.chk_WebesUgyfelek.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_WebesUgyfelek.Location = New System.Drawing.Point(473, 44)
        Me.chk_WebesUgyfelek.Name = "chk_WebesUgyfelek"
        Me.chk_WebesUgyfelek.Size = New System.Drawing.Size(115, 17)
        Me.chk_WebesUgyfelek.TabIndex = 5
        Me.chk_WebesUgyfelek.Text = "Webes rendelések"
        Me.chk_WebesUgyfelek.ThreeState = True
        Me.ToolTip1.SetToolTip(Me.chk_WebesUgyfelek, "Ha a bizonylat Webes azonosító-ja ki van töltve, akkor webes rendelés volt.")
        Me.chk_WebesUgyfelek.UseVisualStyleBackColor = True
        '
        'Usr_Info_label1
        '
        Me.Usr_Info_label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Usr_Info_label1.Location = New System.Drawing.Point(883, 16)
        Me.Usr_Info_label1.Name = "Usr_Info_label1"
        Me.Usr_Info_label1.Size = New System.Drawing.Size(490, 94)
        Me.Usr_Info_label1.Szoveg = resources.GetString("Usr_Info_label1.Szoveg")
        Me.Usr_Info_label1.TabIndex = 4
        '
        'chk_tetelre
        '
        Me.chk_tetelre.AutoSize = True
        Me.chk_tetelre.Location = New System.Drawing.Point(394, 44)
        Me.chk_tetelre.Name = "chk_tetelre"
        Me.chk_tetelre.Size = New System.Drawing.Size(59, 17)
        Me.chk_tetelre.TabIndex = 3
        Me.chk_tetelre.Text = "Tételre"
        Me.chk_tetelre.UseVisualStyleBackColor = True
        '
        'chk_Ugyfelre
        '
        Me.chk_Ugyfelre.AutoSize = True
        Me.chk_Ugyfelre.Checked = True
        Me.chk_Ugyfelre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Ugyfelre.Location = New System.Drawing.Point(306, 44)
        Me.chk_Ugyfelre.Name = "chk_Ugyfelre"
        Me.chk_Ugyfelre.Size = New System.Drawing.Size(65, 17)
        Me.chk_Ugyfelre.TabIndex = 2
        Me.chk_Ugyfelre.Text = "Ügyfélre"
        Me.chk_Ugyfelre.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Vizsgált időszak trendvonal megállapításhoz:"
        '
        'UsrDtp_VizsgaltIdoszak
        '
        Me.UsrDtp_VizsgaltIdoszak.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UsrDtp_VizsgaltIdoszak.DatumotIdovelKezelje = False
        Me.UsrDtp_VizsgaltIdoszak.Location = New System.Drawing.Point(18, 44)
        Me.UsrDtp_VizsgaltIdoszak.Name = "UsrDtp_VizsgaltIdoszak"
        Me.UsrDtp_VizsgaltIdoszak.Size = New System.Drawing.Size(243, 51)
        Me.UsrDtp_VizsgaltIdoszak.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 131)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1376, 225)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1368, 199)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_datagridview1.Location = New System.Drawing.Point(3, 3)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1362, 193)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 426)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 33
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 362)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 32
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'frm_l_LemorzsolodasLekerdezes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 450)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grp_Parameter)
        Me.Name = "frm_l_LemorzsolodasLekerdezes"
        Me.Text = "frm_l_LemorzsolodasLekerdezes"
        Me.grp_Parameter.ResumeLayout(False)
        Me.grp_Parameter.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Parameter As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UsrDtp_VizsgaltIdoszak As most.usr_DatumTolIg
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chk_tetelre As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Ugyfelre As System.Windows.Forms.CheckBox
    Friend WithEvents Usr_Info_label1 As most.usr_Info_label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents chk_WebesUgyfelek As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_BizonylatTipus As ComboBox
End Class
