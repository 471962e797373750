<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_t_CsoportEngedelyek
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_CsoportEngedelyek))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grp_Fejlesztesben = New System.Windows.Forms.GroupBox()
        Me.lnk_MindenBeallitasTorlese = New System.Windows.Forms.LinkLabel()
        Me.chk_Torles = New System.Windows.Forms.CheckBox()
        Me.chk_Modositas = New System.Windows.Forms.CheckBox()
        Me.chk_Felvitel = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_Megtekintes = New System.Windows.Forms.CheckBox()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.cmb_Fomenu = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Csoport = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Fejlesztesben.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(1125, 463)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grp_Fejlesztesben)
        Me.TabPage1.Controls.Add(Me.chk_Torles)
        Me.TabPage1.Controls.Add(Me.chk_Modositas)
        Me.TabPage1.Controls.Add(Me.chk_Felvitel)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chk_Megtekintes)
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Controls.Add(Me.cmb_Fomenu)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmb_Csoport)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1117, 437)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "frm_t_CsoportEngedelyek"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        '
        'grp_Fejlesztesben
        '
        Me.grp_Fejlesztesben.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Fejlesztesben.BackColor = System.Drawing.Color.MistyRose
        Me.grp_Fejlesztesben.Controls.Add(Me.lnk_MindenBeallitasTorlese)
        Me.grp_Fejlesztesben.Location = New System.Drawing.Point(854, 16)
        Me.grp_Fejlesztesben.Name = "grp_Fejlesztesben"
        Me.grp_Fejlesztesben.Size = New System.Drawing.Size(250, 81)
        Me.grp_Fejlesztesben.TabIndex = 11
        Me.grp_Fejlesztesben.TabStop = False
        Me.grp_Fejlesztesben.Text = "Fejlesztésben"
        Me.grp_Fejlesztesben.UseWaitCursor = True
        Me.grp_Fejlesztesben.Visible = False
        '
        'lnk_MindenBeallitasTorlese
        '
        Me.lnk_MindenBeallitasTorlese.AutoSize = True
        Me.lnk_MindenBeallitasTorlese.Location = New System.Drawing.Point(6, 24)
        Me.lnk_MindenBeallitasTorlese.Name = "lnk_MindenBeallitasTorlese"
        Me.lnk_MindenBeallitasTorlese.Size = New System.Drawing.Size(114, 13)
        Me.lnk_MindenBeallitasTorlese.TabIndex = 0
        Me.lnk_MindenBeallitasTorlese.TabStop = True
        Me.lnk_MindenBeallitasTorlese.Text = "Minden beállítás törlée"
        Me.lnk_MindenBeallitasTorlese.UseWaitCursor = True
        '
        'chk_Torles
        '
        Me.chk_Torles.AutoSize = True
        Me.chk_Torles.Checked = True
        Me.chk_Torles.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Torles.Location = New System.Drawing.Point(584, 80)
        Me.chk_Torles.Name = "chk_Torles"
        Me.chk_Torles.Size = New System.Drawing.Size(55, 17)
        Me.chk_Torles.TabIndex = 10
        Me.chk_Torles.Text = "Törlés"
        Me.chk_Torles.ThreeState = True
        Me.chk_Torles.UseVisualStyleBackColor = True
        Me.chk_Torles.UseWaitCursor = True
        '
        'chk_Modositas
        '
        Me.chk_Modositas.AutoSize = True
        Me.chk_Modositas.Checked = True
        Me.chk_Modositas.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Modositas.Location = New System.Drawing.Point(584, 64)
        Me.chk_Modositas.Name = "chk_Modositas"
        Me.chk_Modositas.Size = New System.Drawing.Size(76, 17)
        Me.chk_Modositas.TabIndex = 9
        Me.chk_Modositas.Text = "Módosítás"
        Me.chk_Modositas.ThreeState = True
        Me.chk_Modositas.UseVisualStyleBackColor = True
        Me.chk_Modositas.UseWaitCursor = True
        '
        'chk_Felvitel
        '
        Me.chk_Felvitel.AutoSize = True
        Me.chk_Felvitel.Checked = True
        Me.chk_Felvitel.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Felvitel.Location = New System.Drawing.Point(584, 48)
        Me.chk_Felvitel.Name = "chk_Felvitel"
        Me.chk_Felvitel.Size = New System.Drawing.Size(59, 17)
        Me.chk_Felvitel.TabIndex = 8
        Me.chk_Felvitel.Text = "Felvitel"
        Me.chk_Felvitel.ThreeState = True
        Me.chk_Felvitel.UseVisualStyleBackColor = True
        Me.chk_Felvitel.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(584, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Engedéylekre szűrés:"
        Me.Label2.UseWaitCursor = True
        '
        'chk_Megtekintes
        '
        Me.chk_Megtekintes.AutoSize = True
        Me.chk_Megtekintes.Checked = True
        Me.chk_Megtekintes.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chk_Megtekintes.Location = New System.Drawing.Point(584, 32)
        Me.chk_Megtekintes.Name = "chk_Megtekintes"
        Me.chk_Megtekintes.Size = New System.Drawing.Size(84, 17)
        Me.chk_Megtekintes.TabIndex = 6
        Me.chk_Megtekintes.Text = "Megtekintés"
        Me.chk_Megtekintes.ThreeState = True
        Me.chk_Megtekintes.UseVisualStyleBackColor = True
        Me.chk_Megtekintes.UseWaitCursor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(10, 119)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1088, 305)
        Me.Usr_datagridview1.TabIndex = 5
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Usr_datagridview1.UseWaitCursor = True
        '
        'cmb_Fomenu
        '
        Me.cmb_Fomenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Fomenu.FormattingEnabled = True
        Me.cmb_Fomenu.Location = New System.Drawing.Point(304, 32)
        Me.cmb_Fomenu.Name = "cmb_Fomenu"
        Me.cmb_Fomenu.Size = New System.Drawing.Size(264, 21)
        Me.cmb_Fomenu.Sorted = True
        Me.cmb_Fomenu.TabIndex = 4
        Me.cmb_Fomenu.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(304, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Főmenü elem szövege:"
        Me.Label3.UseWaitCursor = True
        '
        'cmb_Csoport
        '
        Me.cmb_Csoport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Csoport.FormattingEnabled = True
        Me.cmb_Csoport.Location = New System.Drawing.Point(16, 32)
        Me.cmb_Csoport.Name = "cmb_Csoport"
        Me.cmb_Csoport.Size = New System.Drawing.Size(264, 21)
        Me.cmb_Csoport.TabIndex = 1
        Me.cmb_Csoport.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Felhasználói csoport kiválasztása:"
        Me.Label1.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 559)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(1046, 558)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 27
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Modositas.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 495)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(1045, 495)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Modositas.TabIndex = 25
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.UseWaitCursor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(943, 495)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Torles.TabIndex = 29
        Me.cmd_Torles.Tag = ""
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt sorok beállítasainak végleges törlése.")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.UseWaitCursor = True
        '
        'frm_t_CsoportEngedelyek
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1157, 583)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frm_t_CsoportEngedelyek"
        Me.Text = "frm_t_CsoportEngedelyek"
        Me.UseWaitCursor = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grp_Fejlesztesben.ResumeLayout(False)
        Me.grp_Fejlesztesben.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents cmb_Csoport As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl_Modositas As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmb_Fomenu As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents chk_Torles As CheckBox
    Friend WithEvents chk_Modositas As CheckBox
    Friend WithEvents chk_Felvitel As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chk_Megtekintes As CheckBox
    Friend WithEvents grp_Fejlesztesben As GroupBox
    Friend WithEvents lnk_MindenBeallitasTorlese As LinkLabel
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
