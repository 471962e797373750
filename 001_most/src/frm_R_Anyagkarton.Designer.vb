<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Anyagkarton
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_R_Anyagkarton))
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.pnl_Szures = New System.Windows.Forms.Panel()
        Me.cmb_Rogzitette = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_AlapRaktar = New System.Windows.Forms.ComboBox()
        Me.cmb_Irany = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.grp_Szures.SuspendLayout()
        Me.pnl_Szures.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.pnl_Szures)
        Me.grp_Szures.Location = New System.Drawing.Point(12, 12)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(1250, 124)
        Me.grp_Szures.TabIndex = 0
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        '
        'pnl_Szures
        '
        Me.pnl_Szures.AutoScroll = True
        Me.pnl_Szures.Controls.Add(Me.cmb_Rogzitette)
        Me.pnl_Szures.Controls.Add(Me.Label3)
        Me.pnl_Szures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.pnl_Szures.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.pnl_Szures.Controls.Add(Me.Label1)
        Me.pnl_Szures.Controls.Add(Me.cmb_AlapRaktar)
        Me.pnl_Szures.Controls.Add(Me.cmb_Irany)
        Me.pnl_Szures.Controls.Add(Me.Label2)
        Me.pnl_Szures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Szures.Location = New System.Drawing.Point(3, 16)
        Me.pnl_Szures.Name = "pnl_Szures"
        Me.pnl_Szures.Size = New System.Drawing.Size(1244, 105)
        Me.pnl_Szures.TabIndex = 6
        '
        'cmb_Rogzitette
        '
        Me.cmb_Rogzitette.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Rogzitette.FormattingEnabled = True
        Me.cmb_Rogzitette.Location = New System.Drawing.Point(1045, 29)
        Me.cmb_Rogzitette.Name = "cmb_Rogzitette"
        Me.cmb_Rogzitette.Size = New System.Drawing.Size(190, 21)
        Me.cmb_Rogzitette.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1042, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Rögzítette:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = True
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(14, 13)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(277, 56)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(634, 13)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(394, 41)
        Me.UsrCmb_Ugyfel.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(502, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Irány:"
        '
        'cmb_AlapRaktar
        '
        Me.cmb_AlapRaktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AlapRaktar.FormattingEnabled = True
        Me.cmb_AlapRaktar.Location = New System.Drawing.Point(300, 29)
        Me.cmb_AlapRaktar.Name = "cmb_AlapRaktar"
        Me.cmb_AlapRaktar.Size = New System.Drawing.Size(190, 21)
        Me.cmb_AlapRaktar.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmb_AlapRaktar, "Amely raktár érintett a tranzakcióban.")
        '
        'cmb_Irany
        '
        Me.cmb_Irany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Irany.FormattingEnabled = True
        Me.cmb_Irany.Items.AddRange(New Object() {" Mindegy", "Bejövő", "Kimenő"})
        Me.cmb_Irany.Location = New System.Drawing.Point(505, 29)
        Me.cmb_Irany.Name = "cmb_Irany"
        Me.cmb_Irany.Size = New System.Drawing.Size(105, 21)
        Me.cmb_Irany.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmb_Irany, "Alapraktárra vonatkoztatott irány kiválasztása.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(297, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Raktár:"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 542)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(12, 606)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "CTRL+F4"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.UseWaitCursor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 142)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1250, 394)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_R_Anyagkarton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1274, 632)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.grp_Szures)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_R_Anyagkarton"
        Me.ShowInTaskbar = False
        Me.Text = "frm_R_Anyagkarton"
        Me.grp_Szures.ResumeLayout(False)
        Me.pnl_Szures.ResumeLayout(False)
        Me.pnl_Szures.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grp_Szures As GroupBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_Irany As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents cmb_AlapRaktar As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents pnl_Szures As Panel
    Friend WithEvents cmb_Rogzitette As ComboBox
    Friend WithEvents Label3 As Label
End Class
