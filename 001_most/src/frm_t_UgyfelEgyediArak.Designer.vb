<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_UgyfelEgyediArak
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_UgyfelEgyediArak))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_LejartakIs = New System.Windows.Forms.CheckBox()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.lbl_Torles = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Nyomtatas = New System.Windows.Forms.Button()
        Me.cmd_Import = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Usrcmb_Tetel = New most.usr_ComboKeresovel()
        Me.lbl_UfPenznem = New System.Windows.Forms.Label()
        Me.txt_UfPenznem = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_UfPenznem)
        Me.GroupBox1.Controls.Add(Me.lbl_UfPenznem)
        Me.GroupBox1.Controls.Add(Me.Usrcmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.Usrcmb_Tetel)
        Me.GroupBox1.Controls.Add(Me.chk_LejartakIs)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1189, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'chk_LejartakIs
        '
        Me.chk_LejartakIs.AutoSize = True
        Me.chk_LejartakIs.Location = New System.Drawing.Point(784, 48)
        Me.chk_LejartakIs.Name = "chk_LejartakIs"
        Me.chk_LejartakIs.Size = New System.Drawing.Size(137, 17)
        Me.chk_LejartakIs.TabIndex = 4
        Me.chk_LejartakIs.Text = "Lejárt árakat is mutassa"
        Me.chk_LejartakIs.UseVisualStyleBackColor = True
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(901, 353)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Felvitel.TabIndex = 29
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Felvitel.UseWaitCursor = True
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(1109, 353)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 27
        Me.lbl_Torles.Text = "DEL"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Torles.UseWaitCursor = True
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(1005, 353)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 25
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Modositas.UseWaitCursor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(901, 288)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 24
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új egyedi ár felvitele ügyfélhez.")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.UseWaitCursor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(1005, 288)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 26
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "Egyedi ár módosítása.")
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.UseWaitCursor = True
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(1110, 287)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 28
        Me.cmd_Torles.Tag = "lbl_Torles"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt soror törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 352)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 288)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Nyomtatas
        '
        Me.cmd_Nyomtatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtatas.Image = CType(resources.GetObject("cmd_Nyomtatas.Image"), System.Drawing.Image)
        Me.cmd_Nyomtatas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtatas.Location = New System.Drawing.Point(120, 288)
        Me.cmd_Nyomtatas.Name = "cmd_Nyomtatas"
        Me.cmd_Nyomtatas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Nyomtatas.TabIndex = 32
        Me.cmd_Nyomtatas.Tag = ""
        Me.cmd_Nyomtatas.Text = "Nyomtatás"
        Me.cmd_Nyomtatas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Nyomtatas, "Lista nyomtatása")
        Me.cmd_Nyomtatas.UseVisualStyleBackColor = True
        Me.cmd_Nyomtatas.UseWaitCursor = True
        '
        'cmd_Import
        '
        Me.cmd_Import.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Import.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Import.Image = CType(resources.GetObject("cmd_Import.Image"), System.Drawing.Image)
        Me.cmd_Import.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Import.Location = New System.Drawing.Point(224, 288)
        Me.cmd_Import.Name = "cmd_Import"
        Me.cmd_Import.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Import.TabIndex = 61
        Me.cmd_Import.Tag = "Label4"
        Me.cmd_Import.Text = "Árlista import"
        Me.cmd_Import.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Import, "Ügyfelek egyedi árának importálása, frissítése")
        Me.cmd_Import.UseVisualStyleBackColor = True
        Me.cmd_Import.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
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
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 120)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1189, 152)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Usrcmb_Ugyfel
        '
        Me.Usrcmb_Ugyfel.Caption = "Kiválaszt:"
        Me.Usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.Usrcmb_Ugyfel.Kotelezo = False
        Me.Usrcmb_Ugyfel.Location = New System.Drawing.Point(16, 32)
        Me.Usrcmb_Ugyfel.ModositasMegengedett = False
        Me.Usrcmb_Ugyfel.Name = "Usrcmb_Ugyfel"
        Me.Usrcmb_Ugyfel.SelectedValue = 0
        Me.Usrcmb_Ugyfel.Size = New System.Drawing.Size(328, 40)
        Me.Usrcmb_Ugyfel.TabIndex = 6
        '
        'Usrcmb_Tetel
        '
        Me.Usrcmb_Tetel.Caption = "Kiválaszt:"
        Me.Usrcmb_Tetel.FelvitelMegengedett = True
        Me.Usrcmb_Tetel.Kotelezo = False
        Me.Usrcmb_Tetel.Location = New System.Drawing.Point(424, 32)
        Me.Usrcmb_Tetel.ModositasMegengedett = False
        Me.Usrcmb_Tetel.Name = "Usrcmb_Tetel"
        Me.Usrcmb_Tetel.SelectedValue = 0
        Me.Usrcmb_Tetel.Size = New System.Drawing.Size(328, 40)
        Me.Usrcmb_Tetel.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Usrcmb_Tetel, "Ügyfél adatlapon beállított alapértelmezett pénznem.")
        '
        'lbl_UfPenznem
        '
        Me.lbl_UfPenznem.AutoSize = True
        Me.lbl_UfPenznem.Location = New System.Drawing.Point(352, 32)
        Me.lbl_UfPenznem.Name = "lbl_UfPenznem"
        Me.lbl_UfPenznem.Size = New System.Drawing.Size(54, 13)
        Me.lbl_UfPenznem.TabIndex = 7
        Me.lbl_UfPenznem.Text = "Pénznem:"
        Me.ToolTip1.SetToolTip(Me.lbl_UfPenznem, "Ügyfél adatlapon beállított alapértelmezett pénznem.")
        '
        'txt_UfPenznem
        '
        Me.txt_UfPenznem.Location = New System.Drawing.Point(352, 48)
        Me.txt_UfPenznem.Name = "txt_UfPenznem"
        Me.txt_UfPenznem.ReadOnly = True
        Me.txt_UfPenznem.Size = New System.Drawing.Size(56, 20)
        Me.txt_UfPenznem.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txt_UfPenznem, "Ügyfél adatlapon beállított alapértelmezett pénznem.")
        '
        'frm_t_UgyfelEgyediArak
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1222, 374)
        Me.Controls.Add(Me.cmd_Import)
        Me.Controls.Add(Me.cmd_Nyomtatas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Torles)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_t_UgyfelEgyediArak"
        Me.Text = "frm_t_UgyfelEgyediArak"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents lbl_Felvitel As Label
    Friend WithEvents lbl_Torles As Label
    Friend WithEvents lbl_Modositas As Label
    Friend WithEvents cmd_Felvitel As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents chk_LejartakIs As CheckBox
    Friend WithEvents cmd_Nyomtatas As Button
    Friend WithEvents Usrcmb_Tetel As usr_ComboKeresovel
    Friend WithEvents Usrcmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents cmd_Import As Button
    Friend WithEvents txt_UfPenznem As TextBox
    Friend WithEvents lbl_UfPenznem As Label
End Class
