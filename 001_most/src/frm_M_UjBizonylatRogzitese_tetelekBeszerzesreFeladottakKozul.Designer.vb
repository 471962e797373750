<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul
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
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_DatumMezo = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.lbl_BeszerzesiIgenytRogzitette = New System.Windows.Forms.Label()
        Me.cmb_BeszerzesiIgenytRogzitette = New System.Windows.Forms.ComboBox()
        Me.UsrCmb_AlapertelmezettBeszallito = New most.usr_ComboKeresovel()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(951, 562)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(1087, 562)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(951, 514)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 42
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(1087, 514)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 43
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Kiválasztott sorok  bejelölése kirendelése és átvétele erre a bizonylatra.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 168)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1207, 336)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_DatumMezo)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Controls.Add(Me.lbl_BeszerzesiIgenytRogzitette)
        Me.GroupBox1.Controls.Add(Me.cmb_BeszerzesiIgenytRogzitette)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_AlapertelmezettBeszallito)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1207, 144)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'cmb_DatumMezo
        '
        Me.cmb_DatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezo.FormattingEnabled = True
        Me.cmb_DatumMezo.Location = New System.Drawing.Point(696, 112)
        Me.cmb_DatumMezo.Name = "cmb_DatumMezo"
        Me.cmb_DatumMezo.Size = New System.Drawing.Size(232, 21)
        Me.cmb_DatumMezo.TabIndex = 4
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(696, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(232, 80)
        Me.Usr_DatumTolIg1.TabIndex = 3
        '
        'lbl_BeszerzesiIgenytRogzitette
        '
        Me.lbl_BeszerzesiIgenytRogzitette.AutoSize = True
        Me.lbl_BeszerzesiIgenytRogzitette.Location = New System.Drawing.Point(456, 32)
        Me.lbl_BeszerzesiIgenytRogzitette.Name = "lbl_BeszerzesiIgenytRogzitette"
        Me.lbl_BeszerzesiIgenytRogzitette.Size = New System.Drawing.Size(139, 13)
        Me.lbl_BeszerzesiIgenytRogzitette.TabIndex = 2
        Me.lbl_BeszerzesiIgenytRogzitette.Text = "Beszerzési igényt rögzítette:"
        '
        'cmb_BeszerzesiIgenytRogzitette
        '
        Me.cmb_BeszerzesiIgenytRogzitette.FormattingEnabled = True
        Me.cmb_BeszerzesiIgenytRogzitette.Location = New System.Drawing.Point(456, 48)
        Me.cmb_BeszerzesiIgenytRogzitette.Name = "cmb_BeszerzesiIgenytRogzitette"
        Me.cmb_BeszerzesiIgenytRogzitette.Size = New System.Drawing.Size(224, 21)
        Me.cmb_BeszerzesiIgenytRogzitette.TabIndex = 1
        '
        'UsrCmb_AlapertelmezettBeszallito
        '
        Me.UsrCmb_AlapertelmezettBeszallito.Caption = "Kiválaszt:"
        Me.UsrCmb_AlapertelmezettBeszallito.FelvitelMegengedett = False
        Me.UsrCmb_AlapertelmezettBeszallito.Kotelezo = False
        Me.UsrCmb_AlapertelmezettBeszallito.Location = New System.Drawing.Point(16, 32)
        Me.UsrCmb_AlapertelmezettBeszallito.ModositasMegengedett = False
        Me.UsrCmb_AlapertelmezettBeszallito.Name = "UsrCmb_AlapertelmezettBeszallito"
        Me.UsrCmb_AlapertelmezettBeszallito.SelectedValue = 0
        Me.UsrCmb_AlapertelmezettBeszallito.Size = New System.Drawing.Size(416, 48)
        Me.UsrCmb_AlapertelmezettBeszallito.TabIndex = 0
        '
        'frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1222, 586)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul"
        Me.Text = "frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmb_DatumMezo As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents lbl_BeszerzesiIgenytRogzitette As Label
    Friend WithEvents cmb_BeszerzesiIgenytRogzitette As ComboBox
    Friend WithEvents UsrCmb_AlapertelmezettBeszallito As usr_ComboKeresovel
End Class
