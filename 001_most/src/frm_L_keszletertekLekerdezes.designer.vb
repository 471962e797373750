<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_L_keszletertekLekerdezes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_L_keszletertekLekerdezes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtDatum = New System.Windows.Forms.DateTimePicker()
        Me.cmb_Pnznem = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.lnk_AlapertelmezettRaktar = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_DatumSzuresValtozott = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtDatum)
        Me.GroupBox1.Controls.Add(Me.cmb_Pnznem)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_Raktar)
        Me.GroupBox1.Controls.Add(Me.lnk_AlapertelmezettRaktar)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(968, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(360, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Mennyiség értékének lekérése erre a naptári napra."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Dátum:"
        '
        'dtDatum
        '
        Me.dtDatum.CustomFormat = "yyyy.MM.dd"
        Me.dtDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDatum.Location = New System.Drawing.Point(360, 48)
        Me.dtDatum.Name = "dtDatum"
        Me.dtDatum.Size = New System.Drawing.Size(120, 20)
        Me.dtDatum.TabIndex = 8
        '
        'cmb_Pnznem
        '
        Me.cmb_Pnznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Pnznem.FormattingEnabled = True
        Me.cmb_Pnznem.Location = New System.Drawing.Point(238, 48)
        Me.cmb_Pnznem.Name = "cmb_Pnznem"
        Me.cmb_Pnznem.Size = New System.Drawing.Size(105, 21)
        Me.cmb_Pnznem.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(235, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Pénznem:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Raktár:"
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(24, 48)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(192, 21)
        Me.cmb_Raktar.TabIndex = 2
        '
        'lnk_AlapertelmezettRaktar
        '
        Me.lnk_AlapertelmezettRaktar.Location = New System.Drawing.Point(116, 32)
        Me.lnk_AlapertelmezettRaktar.Name = "lnk_AlapertelmezettRaktar"
        Me.lnk_AlapertelmezettRaktar.Size = New System.Drawing.Size(100, 23)
        Me.lnk_AlapertelmezettRaktar.TabIndex = 4
        Me.lnk_AlapertelmezettRaktar.TabStop = True
        Me.lnk_AlapertelmezettRaktar.Text = "Alapértelmezett"
        Me.lnk_AlapertelmezettRaktar.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettRaktar, "Kiválasztott raktár beállítása alapértelmezettnek.")
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 416)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 47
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 352)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 46
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        '
        'tmr_DatumSzuresValtozott
        '
        Me.tmr_DatumSzuresValtozott.Interval = 3000
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 128)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(968, 208)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_L_keszletertekLekerdezes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 443)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_L_keszletertekLekerdezes"
        Me.Text = "frm_L_keszletertekLekerdezes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Raktar As System.Windows.Forms.ComboBox
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents lnk_AlapertelmezettRaktar As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmb_Pnznem As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents tmr_DatumSzuresValtozott As Timer
End Class
