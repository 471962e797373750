<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_UgyfelreOsszesitettMozgasok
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_R_UgyfelreOsszesitettMozgasok))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Tetelcsoport = New System.Windows.Forms.Label()
        Me.cmb_Tetelcsoport = New System.Windows.Forms.ComboBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.lbl_Irany = New System.Windows.Forms.Label()
        Me.cmb_Irany = New System.Windows.Forms.ComboBox()
        Me.lbl_Raktar = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmd_BizonylatNyomtatása = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Usr_datagridview1.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_Tetelcsoport)
        Me.GroupBox1.Controls.Add(Me.cmb_Tetelcsoport)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Controls.Add(Me.usrcmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.lbl_Irany)
        Me.GroupBox1.Controls.Add(Me.cmb_Irany)
        Me.GroupBox1.Controls.Add(Me.lbl_Raktar)
        Me.GroupBox1.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(896, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'lbl_Tetelcsoport
        '
        Me.lbl_Tetelcsoport.AutoSize = True
        Me.lbl_Tetelcsoport.Location = New System.Drawing.Point(440, 72)
        Me.lbl_Tetelcsoport.Name = "lbl_Tetelcsoport"
        Me.lbl_Tetelcsoport.Size = New System.Drawing.Size(69, 13)
        Me.lbl_Tetelcsoport.TabIndex = 27
        Me.lbl_Tetelcsoport.Text = "Tételcsoport:"
        '
        'cmb_Tetelcsoport
        '
        Me.cmb_Tetelcsoport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tetelcsoport.FormattingEnabled = True
        Me.cmb_Tetelcsoport.Location = New System.Drawing.Point(440, 88)
        Me.cmb_Tetelcsoport.Name = "cmb_Tetelcsoport"
        Me.cmb_Tetelcsoport.Size = New System.Drawing.Size(288, 21)
        Me.cmb_Tetelcsoport.TabIndex = 26
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(200, 16)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(224, 56)
        Me.Usr_DatumTolIg1.TabIndex = 25
        '
        'usrcmb_Ugyfel
        '
        Me.usrcmb_Ugyfel.Caption = "Kiválaszt:"
        Me.usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.usrcmb_Ugyfel.Kotelezo = False
        Me.usrcmb_Ugyfel.Location = New System.Drawing.Point(16, 72)
        Me.usrcmb_Ugyfel.ModositasMegengedett = False
        Me.usrcmb_Ugyfel.Name = "usrcmb_Ugyfel"
        Me.usrcmb_Ugyfel.SelectedValue = 0
        Me.usrcmb_Ugyfel.Size = New System.Drawing.Size(392, 40)
        Me.usrcmb_Ugyfel.TabIndex = 24
        '
        'lbl_Irany
        '
        Me.lbl_Irany.AutoSize = True
        Me.lbl_Irany.Location = New System.Drawing.Point(440, 24)
        Me.lbl_Irany.Name = "lbl_Irany"
        Me.lbl_Irany.Size = New System.Drawing.Size(78, 13)
        Me.lbl_Irany.TabIndex = 23
        Me.lbl_Irany.Text = "Mozgás iránya:"
        '
        'cmb_Irany
        '
        Me.cmb_Irany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Irany.FormattingEnabled = True
        Me.cmb_Irany.Location = New System.Drawing.Point(440, 40)
        Me.cmb_Irany.Name = "cmb_Irany"
        Me.cmb_Irany.Size = New System.Drawing.Size(288, 21)
        Me.cmb_Irany.TabIndex = 20
        '
        'lbl_Raktar
        '
        Me.lbl_Raktar.AutoSize = True
        Me.lbl_Raktar.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Raktar.Name = "lbl_Raktar"
        Me.lbl_Raktar.Size = New System.Drawing.Size(42, 13)
        Me.lbl_Raktar.TabIndex = 22
        Me.lbl_Raktar.Text = "Raktár:"
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(16, 40)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(168, 21)
        Me.cmb_Raktar.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(808, 393)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "CTRL+P"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.UseWaitCursor = True
        '
        'cmd_BizonylatNyomtatása
        '
        Me.cmd_BizonylatNyomtatása.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BizonylatNyomtatása.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_BizonylatNyomtatása.Image = CType(resources.GetObject("cmd_BizonylatNyomtatása.Image"), System.Drawing.Image)
        Me.cmd_BizonylatNyomtatása.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_BizonylatNyomtatása.Location = New System.Drawing.Point(808, 328)
        Me.cmd_BizonylatNyomtatása.Name = "cmd_BizonylatNyomtatása"
        Me.cmd_BizonylatNyomtatása.Size = New System.Drawing.Size(96, 64)
        Me.cmd_BizonylatNyomtatása.TabIndex = 58
        Me.cmd_BizonylatNyomtatása.Tag = "Label7"
        Me.cmd_BizonylatNyomtatása.Text = "Nyomtat / Néz"
        Me.cmd_BizonylatNyomtatása.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_BizonylatNyomtatása.UseVisualStyleBackColor = True
        Me.cmd_BizonylatNyomtatása.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 392)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 57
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 328)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 56
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Controls.Add(Me.BindingNavigator1)
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 144)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(896, 176)
        Me.Usr_datagridview1.TabIndex = 2
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 151)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(896, 25)
        Me.BindingNavigator1.TabIndex = 4
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'frm_R_UgyfelreOsszesitettMozgasok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 419)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmd_BizonylatNyomtatása)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_R_UgyfelreOsszesitettMozgasok"
        Me.Text = "frm_R_UgyfelreOsszesitettMozgasok"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Usr_datagridview1.ResumeLayout(False)
        Me.Usr_datagridview1.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents usrcmb_Ugyfel As most.usr_ComboKeresovel
    Friend WithEvents lbl_Irany As System.Windows.Forms.Label
    Friend WithEvents cmb_Irany As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Raktar As System.Windows.Forms.Label
    Friend WithEvents cmb_Raktar As System.Windows.Forms.ComboBox
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmd_BizonylatNyomtatása As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents lbl_Tetelcsoport As System.Windows.Forms.Label
    Friend WithEvents cmb_Tetelcsoport As System.Windows.Forms.ComboBox
End Class
