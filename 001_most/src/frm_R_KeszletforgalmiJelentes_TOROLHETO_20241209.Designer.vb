<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_KeszletforgalmiJelentes_TOROLHETO_20241209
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_R_KeszletforgalmiJelentes_TOROLHETO_20241209))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_MinimumKeszletAlatt = New System.Windows.Forms.CheckBox()
        Me.usrcmb_AlapertelmezettBeszallito = New most.usr_ComboKeresovel()
        Me.dtp_Tol = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_MinimumKeszletAlatt)
        Me.GroupBox1.Controls.Add(Me.usrcmb_AlapertelmezettBeszallito)
        Me.GroupBox1.Controls.Add(Me.dtp_Tol)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1270, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'chk_MinimumKeszletAlatt
        '
        Me.chk_MinimumKeszletAlatt.AutoSize = True
        Me.chk_MinimumKeszletAlatt.Location = New System.Drawing.Point(560, 48)
        Me.chk_MinimumKeszletAlatt.Name = "chk_MinimumKeszletAlatt"
        Me.chk_MinimumKeszletAlatt.Size = New System.Drawing.Size(126, 17)
        Me.chk_MinimumKeszletAlatt.TabIndex = 3
        Me.chk_MinimumKeszletAlatt.Text = "Minimum készlet alatt"
        Me.chk_MinimumKeszletAlatt.UseVisualStyleBackColor = True
        '
        'usrcmb_AlapertelmezettBeszallito
        '
        Me.usrcmb_AlapertelmezettBeszallito.Caption = "Alapértelmezett beszállító számlázási név:"
        Me.usrcmb_AlapertelmezettBeszallito.FelvitelMegengedett = False
        Me.usrcmb_AlapertelmezettBeszallito.Kotelezo = False
        Me.usrcmb_AlapertelmezettBeszallito.Location = New System.Drawing.Point(160, 32)
        Me.usrcmb_AlapertelmezettBeszallito.ModositasMegengedett = False
        Me.usrcmb_AlapertelmezettBeszallito.Name = "usrcmb_AlapertelmezettBeszallito"
        Me.usrcmb_AlapertelmezettBeszallito.SelectedValue = 0
        Me.usrcmb_AlapertelmezettBeszallito.Size = New System.Drawing.Size(384, 40)
        Me.usrcmb_AlapertelmezettBeszallito.TabIndex = 2
        '
        'dtp_Tol
        '
        Me.dtp_Tol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Tol.Location = New System.Drawing.Point(24, 48)
        Me.dtp_Tol.Name = "dtp_Tol"
        Me.dtp_Tol.Size = New System.Drawing.Size(128, 20)
        Me.dtp_Tol.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtp_Tol, "Ettől a dátumtól a mai napig mozgott tételek.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dátumtól:"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 120)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1272, 232)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 426)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 53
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 360)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 52
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'frm_R_KeszletforgalmiJelentes_TOROLHETO_20241209
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1286, 450)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_R_KeszletforgalmiJelentes_TOROLHETO_20241209"
        Me.Text = "frm_R_KeszletforgalmiJelentes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtp_Tol As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents usrcmb_AlapertelmezettBeszallito As most.usr_ComboKeresovel
    Friend WithEvents chk_MinimumKeszletAlatt As CheckBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
