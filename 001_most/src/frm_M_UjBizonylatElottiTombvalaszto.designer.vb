<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatElottiTombvalaszto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatElottiTombvalaszto))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lnk_EzLegyenAzAlapertelmezett = New System.Windows.Forms.LinkLabel()
        Me.chk_MasokAltalKezdettBizonylatokatIs = New System.Windows.Forms.CheckBox()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.lnk_Eldob = New System.Windows.Forms.LinkLabel()
        Me.lbl_FelbehagyottBizonylatok = New System.Windows.Forms.Label()
        Me.lst_Tombok = New System.Windows.Forms.ListBox()
        Me.lbl_TombKivalasztasa = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Folytatas = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_UjBizonylat = New System.Windows.Forms.Button()
        Me.lbl_UjBizonylat = New System.Windows.Forms.Label()
        Me.lbl_Megsem = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 528)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.lnk_EzLegyenAzAlapertelmezett)
        Me.TabPage1.Controls.Add(Me.chk_MasokAltalKezdettBizonylatokatIs)
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Controls.Add(Me.lnk_Eldob)
        Me.TabPage1.Controls.Add(Me.lbl_FelbehagyottBizonylatok)
        Me.TabPage1.Controls.Add(Me.lst_Tombok)
        Me.TabPage1.Controls.Add(Me.lbl_TombKivalasztasa)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 502)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lnk_EzLegyenAzAlapertelmezett
        '
        Me.lnk_EzLegyenAzAlapertelmezett.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_EzLegyenAzAlapertelmezett.Location = New System.Drawing.Point(772, 16)
        Me.lnk_EzLegyenAzAlapertelmezett.Name = "lnk_EzLegyenAzAlapertelmezett"
        Me.lnk_EzLegyenAzAlapertelmezett.Size = New System.Drawing.Size(192, 16)
        Me.lnk_EzLegyenAzAlapertelmezett.TabIndex = 9
        Me.lnk_EzLegyenAzAlapertelmezett.TabStop = True
        Me.lnk_EzLegyenAzAlapertelmezett.Text = "Ez legyen az alapértelmezett"
        Me.lnk_EzLegyenAzAlapertelmezett.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_EzLegyenAzAlapertelmezett, "Kattintson ide, ha legközelebb is ezzel a tömbbel szeretne dolgozni.")
        '
        'chk_MasokAltalKezdettBizonylatokatIs
        '
        Me.chk_MasokAltalKezdettBizonylatokatIs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_MasokAltalKezdettBizonylatokatIs.AutoSize = True
        Me.chk_MasokAltalKezdettBizonylatokatIs.Location = New System.Drawing.Point(16, 467)
        Me.chk_MasokAltalKezdettBizonylatokatIs.Name = "chk_MasokAltalKezdettBizonylatokatIs"
        Me.chk_MasokAltalKezdettBizonylatokatIs.Size = New System.Drawing.Size(235, 17)
        Me.chk_MasokAltalKezdettBizonylatokatIs.TabIndex = 1
        Me.chk_MasokAltalKezdettBizonylatokatIs.Text = "Mások által kezdett bizonylatokat is mutassa"
        Me.chk_MasokAltalKezdettBizonylatokatIs.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 192)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(946, 259)
        Me.Usr_datagridview1.TabIndex = 8
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'lnk_Eldob
        '
        Me.lnk_Eldob.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Eldob.AutoSize = True
        Me.lnk_Eldob.Location = New System.Drawing.Point(932, 481)
        Me.lnk_Eldob.Name = "lnk_Eldob"
        Me.lnk_Eldob.Size = New System.Drawing.Size(34, 13)
        Me.lnk_Eldob.TabIndex = 6
        Me.lnk_Eldob.TabStop = True
        Me.lnk_Eldob.Text = "Eldob"
        Me.ToolTip1.SetToolTip(Me.lnk_Eldob, "Félkész bizonylat eldobása.")
        '
        'lbl_FelbehagyottBizonylatok
        '
        Me.lbl_FelbehagyottBizonylatok.AutoSize = True
        Me.lbl_FelbehagyottBizonylatok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_FelbehagyottBizonylatok.Location = New System.Drawing.Point(16, 176)
        Me.lbl_FelbehagyottBizonylatok.Name = "lbl_FelbehagyottBizonylatok"
        Me.lbl_FelbehagyottBizonylatok.Size = New System.Drawing.Size(152, 13)
        Me.lbl_FelbehagyottBizonylatok.TabIndex = 3
        Me.lbl_FelbehagyottBizonylatok.Text = "Félbehagyott bizonylatok:"
        '
        'lst_Tombok
        '
        Me.lst_Tombok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_Tombok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lst_Tombok.FormattingEnabled = True
        Me.lst_Tombok.Location = New System.Drawing.Point(16, 32)
        Me.lst_Tombok.Name = "lst_Tombok"
        Me.lst_Tombok.Size = New System.Drawing.Size(946, 121)
        Me.lst_Tombok.TabIndex = 0
        '
        'lbl_TombKivalasztasa
        '
        Me.lbl_TombKivalasztasa.AutoSize = True
        Me.lbl_TombKivalasztasa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TombKivalasztasa.Location = New System.Drawing.Point(16, 16)
        Me.lbl_TombKivalasztasa.Name = "lbl_TombKivalasztasa"
        Me.lbl_TombKivalasztasa.Size = New System.Drawing.Size(116, 13)
        Me.lbl_TombKivalasztasa.TabIndex = 0
        Me.lbl_TombKivalasztasa.Text = "Tömb kiválasztása:"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 560)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(3)
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 69)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása, nem folytat semmit.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Folytatas
        '
        Me.cmd_Folytatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Folytatas.Image = CType(resources.GetObject("cmd_Folytatas.Image"), System.Drawing.Image)
        Me.cmd_Folytatas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Folytatas.Location = New System.Drawing.Point(864, 560)
        Me.cmd_Folytatas.Name = "cmd_Folytatas"
        Me.cmd_Folytatas.Padding = New System.Windows.Forms.Padding(3)
        Me.cmd_Folytatas.Size = New System.Drawing.Size(129, 69)
        Me.cmd_Folytatas.TabIndex = 4
        Me.cmd_Folytatas.Text = "&Folytatás"
        Me.cmd_Folytatas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Folytatas, "Korábban elkezdett és nem befejezett bizonylat folytatása.")
        Me.cmd_Folytatas.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'cmd_UjBizonylat
        '
        Me.cmd_UjBizonylat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_UjBizonylat.Image = CType(resources.GetObject("cmd_UjBizonylat.Image"), System.Drawing.Image)
        Me.cmd_UjBizonylat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_UjBizonylat.Location = New System.Drawing.Point(728, 560)
        Me.cmd_UjBizonylat.Name = "cmd_UjBizonylat"
        Me.cmd_UjBizonylat.Padding = New System.Windows.Forms.Padding(3)
        Me.cmd_UjBizonylat.Size = New System.Drawing.Size(129, 69)
        Me.cmd_UjBizonylat.TabIndex = 3
        Me.cmd_UjBizonylat.Text = "Új bizonylat"
        Me.cmd_UjBizonylat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_UjBizonylat, "teljesen új bizonylat készítése.")
        Me.cmd_UjBizonylat.UseVisualStyleBackColor = True
        '
        'lbl_UjBizonylat
        '
        Me.lbl_UjBizonylat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_UjBizonylat.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_UjBizonylat.ForeColor = System.Drawing.Color.Green
        Me.lbl_UjBizonylat.Location = New System.Drawing.Point(728, 632)
        Me.lbl_UjBizonylat.Name = "lbl_UjBizonylat"
        Me.lbl_UjBizonylat.Size = New System.Drawing.Size(128, 16)
        Me.lbl_UjBizonylat.TabIndex = 40
        Me.lbl_UjBizonylat.Text = "ENTER"
        Me.lbl_UjBizonylat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Megsem
        '
        Me.lbl_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Megsem.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Megsem.ForeColor = System.Drawing.Color.Green
        Me.lbl_Megsem.Location = New System.Drawing.Point(8, 632)
        Me.lbl_Megsem.Name = "lbl_Megsem"
        Me.lbl_Megsem.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Megsem.TabIndex = 41
        Me.lbl_Megsem.Text = "ESC"
        Me.lbl_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_M_UjBizonylatElottiTombvalaszto
        '
        Me.AcceptButton = Me.cmd_UjBizonylat
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1003, 656)
        Me.Controls.Add(Me.lbl_Megsem)
        Me.Controls.Add(Me.lbl_UjBizonylat)
        Me.Controls.Add(Me.cmd_UjBizonylat)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Folytatas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatElottiTombvalaszto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_M_UjBizonylatElottiTombvalaszto"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Folytatas As System.Windows.Forms.Button
    Friend WithEvents lst_Tombok As System.Windows.Forms.ListBox
    Friend WithEvents lbl_TombKivalasztasa As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lbl_FelbehagyottBizonylatok As System.Windows.Forms.Label
    Friend WithEvents lnk_Eldob As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk_MasokAltalKezdettBizonylatokatIs As System.Windows.Forms.CheckBox
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents cmd_UjBizonylat As System.Windows.Forms.Button
    Friend WithEvents lnk_EzLegyenAzAlapertelmezett As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Megsem As System.Windows.Forms.Label
    Friend WithEvents lbl_UjBizonylat As System.Windows.Forms.Label
End Class
