<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_l_VevoForgalomBizonylatokAlapjan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_VevoForgalomBizonylatokAlapjan))
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.Usr_ComboKeresovel1 = New most.usr_ComboKeresovel()
        Me.lbl_Tomb = New System.Windows.Forms.Label()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.lbl_Biztip = New System.Windows.Forms.Label()
        Me.cmb_Biztip = New System.Windows.Forms.ComboBox()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.grp_Szures.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.grp_Szures.Controls.Add(Me.Usr_ComboKeresovel1)
        Me.grp_Szures.Controls.Add(Me.lbl_Tomb)
        Me.grp_Szures.Controls.Add(Me.cmb_Tomb)
        Me.grp_Szures.Controls.Add(Me.lbl_Biztip)
        Me.grp_Szures.Controls.Add(Me.cmb_Biztip)
        Me.grp_Szures.Location = New System.Drawing.Point(8, 8)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(1072, 88)
        Me.grp_Szures.TabIndex = 0
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(728, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(288, 56)
        Me.Usr_DatumTolIg1.TabIndex = 5
        '
        'Usr_ComboKeresovel1
        '
        Me.Usr_ComboKeresovel1.Caption = "Kiválaszt:"
        Me.Usr_ComboKeresovel1.FelvitelMegengedett = False
        Me.Usr_ComboKeresovel1.Kotelezo = False
        Me.Usr_ComboKeresovel1.Location = New System.Drawing.Point(328, 32)
        Me.Usr_ComboKeresovel1.ModositasMegengedett = False
        Me.Usr_ComboKeresovel1.Name = "Usr_ComboKeresovel1"
        Me.Usr_ComboKeresovel1.SelectedValue = 0
        Me.Usr_ComboKeresovel1.Size = New System.Drawing.Size(396, 40)
        Me.Usr_ComboKeresovel1.TabIndex = 4
        '
        'lbl_Tomb
        '
        Me.lbl_Tomb.AutoSize = True
        Me.lbl_Tomb.Location = New System.Drawing.Point(176, 32)
        Me.lbl_Tomb.Name = "lbl_Tomb"
        Me.lbl_Tomb.Size = New System.Drawing.Size(37, 13)
        Me.lbl_Tomb.TabIndex = 3
        Me.lbl_Tomb.Text = "Tömb:"
        '
        'cmb_Tomb
        '
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.FormattingEnabled = True
        Me.cmb_Tomb.Location = New System.Drawing.Point(176, 48)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Tomb.TabIndex = 2
        '
        'lbl_Biztip
        '
        Me.lbl_Biztip.AutoSize = True
        Me.lbl_Biztip.Location = New System.Drawing.Point(24, 32)
        Me.lbl_Biztip.Name = "lbl_Biztip"
        Me.lbl_Biztip.Size = New System.Drawing.Size(76, 13)
        Me.lbl_Biztip.TabIndex = 1
        Me.lbl_Biztip.Text = "Bizonylattípus:"
        '
        'cmb_Biztip
        '
        Me.cmb_Biztip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Biztip.FormattingEnabled = True
        Me.cmb_Biztip.Location = New System.Drawing.Point(24, 48)
        Me.cmb_Biztip.Name = "cmb_Biztip"
        Me.cmb_Biztip.Size = New System.Drawing.Size(136, 21)
        Me.cmb_Biztip.TabIndex = 0
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 104)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1072, 200)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 384)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 49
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 320)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 48
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(984, 320)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 50
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'frm_l_VevoForgalomBizonylatokAlapjan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1088, 410)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.grp_Szures)
        Me.Name = "frm_l_VevoForgalomBizonylatokAlapjan"
        Me.Text = "frm_l_VevoForgalomBizonylatokAlapjan"
        Me.grp_Szures.ResumeLayout(False)
        Me.grp_Szures.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Szures As GroupBox
    Friend WithEvents Usr_ComboKeresovel1 As usr_ComboKeresovel
    Friend WithEvents lbl_Tomb As Label
    Friend WithEvents cmb_Tomb As ComboBox
    Friend WithEvents lbl_Biztip As Label
    Friend WithEvents cmb_Biztip As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents cmd_BizonylatNyomtatása As Button
End Class
