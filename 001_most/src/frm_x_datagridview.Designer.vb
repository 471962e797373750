<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_datagridview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_datagridview))
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.grp_Szures = New System.Windows.Forms.GroupBox()
        Me.Usr_LogikaiMezokSzureseGridben1 = New most.usr_LogikaiMezokSzureseGridben()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.cmd_Nyomtat = New System.Windows.Forms.Button()
        Me.grp_Szures.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 120)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(784, 244)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 376)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'grp_Szures
        '
        Me.grp_Szures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Szures.Controls.Add(Me.Usr_LogikaiMezokSzureseGridben1)
        Me.grp_Szures.Controls.Add(Me.Usr_DatumTolIg1)
        Me.grp_Szures.Location = New System.Drawing.Point(8, 8)
        Me.grp_Szures.Name = "grp_Szures"
        Me.grp_Szures.Size = New System.Drawing.Size(784, 104)
        Me.grp_Szures.TabIndex = 8
        Me.grp_Szures.TabStop = False
        Me.grp_Szures.Text = "Szűrés"
        '
        'Usr_LogikaiMezokSzureseGridben1
        '
        Me.Usr_LogikaiMezokSzureseGridben1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Usr_LogikaiMezokSzureseGridben1.Location = New System.Drawing.Point(307, 16)
        Me.Usr_LogikaiMezokSzureseGridben1.Name = "Usr_LogikaiMezokSzureseGridben1"
        Me.Usr_LogikaiMezokSzureseGridben1.Size = New System.Drawing.Size(288, 85)
        Me.Usr_LogikaiMezokSzureseGridben1.TabIndex = 1
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(3, 16)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(304, 85)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'cmd_Nyomtat
        '
        Me.cmd_Nyomtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nyomtat.Image = CType(resources.GetObject("cmd_Nyomtat.Image"), System.Drawing.Image)
        Me.cmd_Nyomtat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtat.Location = New System.Drawing.Point(696, 376)
        Me.cmd_Nyomtat.Name = "cmd_Nyomtat"
        Me.cmd_Nyomtat.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Nyomtat.TabIndex = 9
        Me.cmd_Nyomtat.Tag = "Label4"
        Me.cmd_Nyomtat.Text = "Nyomtat"
        Me.cmd_Nyomtat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Nyomtat.UseVisualStyleBackColor = True
        Me.cmd_Nyomtat.Visible = False
        '
        'frm_x_datagridview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(800, 454)
        Me.Controls.Add(Me.cmd_Nyomtat)
        Me.Controls.Add(Me.grp_Szures)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_datagridview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_x_datagridview"
        Me.grp_Szures.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents grp_Szures As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents cmd_Nyomtat As System.Windows.Forms.Button
    Friend WithEvents Usr_LogikaiMezokSzureseGridben1 As most.usr_LogikaiMezokSzureseGridben
End Class
