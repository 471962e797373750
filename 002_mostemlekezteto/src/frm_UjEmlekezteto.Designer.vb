<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_UjEmlekezteto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_UjEmlekezteto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnk_Holnap = New System.Windows.Forms.LinkLabel()
        Me.lnk_EgyOraMulva = New System.Windows.Forms.LinkLabel()
        Me.lbl_Ceg = New System.Windows.Forms.Label()
        Me.cmb_Ceg = New System.Windows.Forms.ComboBox()
        Me.txt_Szoveg = New System.Windows.Forms.TextBox()
        Me.lbl_Mikor = New System.Windows.Forms.Label()
        Me.dtp_Mikor = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Szoveg = New System.Windows.Forms.Label()
        Me.cmd_Rogzit = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lnk_Holnap)
        Me.GroupBox1.Controls.Add(Me.lnk_EgyOraMulva)
        Me.GroupBox1.Controls.Add(Me.lbl_Ceg)
        Me.GroupBox1.Controls.Add(Me.cmb_Ceg)
        Me.GroupBox1.Controls.Add(Me.txt_Szoveg)
        Me.GroupBox1.Controls.Add(Me.lbl_Mikor)
        Me.GroupBox1.Controls.Add(Me.dtp_Mikor)
        Me.GroupBox1.Controls.Add(Me.lbl_Szoveg)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 301)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Új emlékeztető írása"
        '
        'lnk_Holnap
        '
        Me.lnk_Holnap.AutoSize = True
        Me.lnk_Holnap.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Holnap.Location = New System.Drawing.Point(96, 120)
        Me.lnk_Holnap.Name = "lnk_Holnap"
        Me.lnk_Holnap.Size = New System.Drawing.Size(41, 13)
        Me.lnk_Holnap.TabIndex = 11
        Me.lnk_Holnap.TabStop = True
        Me.lnk_Holnap.Text = "Holnap"
        '
        'lnk_EgyOraMulva
        '
        Me.lnk_EgyOraMulva.AutoSize = True
        Me.lnk_EgyOraMulva.BackColor = System.Drawing.Color.Transparent
        Me.lnk_EgyOraMulva.Location = New System.Drawing.Point(16, 120)
        Me.lnk_EgyOraMulva.Name = "lnk_EgyOraMulva"
        Me.lnk_EgyOraMulva.Size = New System.Drawing.Size(74, 13)
        Me.lnk_EgyOraMulva.TabIndex = 2
        Me.lnk_EgyOraMulva.TabStop = True
        Me.lnk_EgyOraMulva.Text = "Egy óra múlva"
        '
        'lbl_Ceg
        '
        Me.lbl_Ceg.AutoSize = True
        Me.lbl_Ceg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ceg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ceg.Location = New System.Drawing.Point(16, 32)
        Me.lbl_Ceg.Name = "lbl_Ceg"
        Me.lbl_Ceg.Size = New System.Drawing.Size(33, 13)
        Me.lbl_Ceg.TabIndex = 5
        Me.lbl_Ceg.Text = "Cég:"
        '
        'cmb_Ceg
        '
        Me.cmb_Ceg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ceg.FormattingEnabled = True
        Me.cmb_Ceg.Location = New System.Drawing.Point(16, 48)
        Me.cmb_Ceg.Name = "cmb_Ceg"
        Me.cmb_Ceg.Size = New System.Drawing.Size(376, 21)
        Me.cmb_Ceg.Sorted = True
        Me.cmb_Ceg.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Ceg, "Cég kiválasztása, ha több céggel használják az emlékeztetőt.")
        '
        'txt_Szoveg
        '
        Me.txt_Szoveg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Szoveg.Location = New System.Drawing.Point(16, 160)
        Me.txt_Szoveg.Multiline = True
        Me.txt_Szoveg.Name = "txt_Szoveg"
        Me.txt_Szoveg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Szoveg.Size = New System.Drawing.Size(376, 128)
        Me.txt_Szoveg.TabIndex = 3
        '
        'lbl_Mikor
        '
        Me.lbl_Mikor.AutoSize = True
        Me.lbl_Mikor.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Mikor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Mikor.Location = New System.Drawing.Point(16, 80)
        Me.lbl_Mikor.Name = "lbl_Mikor"
        Me.lbl_Mikor.Size = New System.Drawing.Size(129, 13)
        Me.lbl_Mikor.TabIndex = 2
        Me.lbl_Mikor.Text = "Mikor emlékeztessen:"
        '
        'dtp_Mikor
        '
        Me.dtp_Mikor.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_Mikor.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Mikor.Location = New System.Drawing.Point(16, 96)
        Me.dtp_Mikor.Name = "dtp_Mikor"
        Me.dtp_Mikor.Size = New System.Drawing.Size(128, 20)
        Me.dtp_Mikor.TabIndex = 1
        '
        'lbl_Szoveg
        '
        Me.lbl_Szoveg.AutoSize = True
        Me.lbl_Szoveg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Szoveg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Szoveg.Location = New System.Drawing.Point(16, 144)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Szoveg.TabIndex = 0
        Me.lbl_Szoveg.Text = "Szöveg:"
        '
        'cmd_Rogzit
        '
        Me.cmd_Rogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rogzit.Image = CType(resources.GetObject("cmd_Rogzit.Image"), System.Drawing.Image)
        Me.cmd_Rogzit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rogzit.Location = New System.Drawing.Point(304, 324)
        Me.cmd_Rogzit.Name = "cmd_Rogzit"
        Me.cmd_Rogzit.Size = New System.Drawing.Size(120, 48)
        Me.cmd_Rogzit.TabIndex = 2
        Me.cmd_Rogzit.Text = "&Rögzít"
        Me.cmd_Rogzit.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(176, 324)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(120, 48)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "&Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'frm_UjEmlekezteto
        '
        Me.AcceptButton = Me.cmd_Rogzit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(441, 384)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rogzit)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_UjEmlekezteto"
        Me.ShowInTaskbar = False
        Me.Text = "frm_UjEmlekezteto"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Szoveg As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Mikor As System.Windows.Forms.Label
    Friend WithEvents dtp_Mikor As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Szoveg As System.Windows.Forms.Label
    Friend WithEvents cmd_Rogzit As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_Ceg As System.Windows.Forms.Label
    Friend WithEvents cmb_Ceg As System.Windows.Forms.ComboBox
    Friend WithEvents lnk_Holnap As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_EgyOraMulva As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
End Class
