<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EgyFeladatElintezese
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EgyFeladatElintezese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lnk_Holnap = New System.Windows.Forms.LinkLabel
        Me.lnk_EgyOraMulva = New System.Windows.Forms.LinkLabel
        Me.lnk_Torles = New System.Windows.Forms.LinkLabel
        Me.lbl_Szoveg = New System.Windows.Forms.Label
        Me.txt_Szoveg = New System.Windows.Forms.TextBox
        Me.lbl_UjIdopont = New System.Windows.Forms.Label
        Me.dtp_MikorUjra = New System.Windows.Forms.DateTimePicker
        Me.dtp_Mikor = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmd_Megsem = New System.Windows.Forms.Button
        Me.cmd_Rogzit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnk_Holnap)
        Me.GroupBox1.Controls.Add(Me.lnk_EgyOraMulva)
        Me.GroupBox1.Controls.Add(Me.lnk_Torles)
        Me.GroupBox1.Controls.Add(Me.lbl_Szoveg)
        Me.GroupBox1.Controls.Add(Me.txt_Szoveg)
        Me.GroupBox1.Controls.Add(Me.lbl_UjIdopont)
        Me.GroupBox1.Controls.Add(Me.dtp_MikorUjra)
        Me.GroupBox1.Controls.Add(Me.dtp_Mikor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 248)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Emlékeztető törlése vagy szerkesztése"
        '
        'lnk_Holnap
        '
        Me.lnk_Holnap.AutoSize = True
        Me.lnk_Holnap.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Holnap.Location = New System.Drawing.Point(232, 64)
        Me.lnk_Holnap.Name = "lnk_Holnap"
        Me.lnk_Holnap.Size = New System.Drawing.Size(41, 13)
        Me.lnk_Holnap.TabIndex = 9
        Me.lnk_Holnap.TabStop = True
        Me.lnk_Holnap.Text = "Holnap"
        Me.ToolTip1.SetToolTip(Me.lnk_Holnap, "Holnap ilyenkor emlékeztessen.")
        '
        'lnk_EgyOraMulva
        '
        Me.lnk_EgyOraMulva.AutoSize = True
        Me.lnk_EgyOraMulva.BackColor = System.Drawing.Color.Transparent
        Me.lnk_EgyOraMulva.Location = New System.Drawing.Point(152, 64)
        Me.lnk_EgyOraMulva.Name = "lnk_EgyOraMulva"
        Me.lnk_EgyOraMulva.Size = New System.Drawing.Size(74, 13)
        Me.lnk_EgyOraMulva.TabIndex = 8
        Me.lnk_EgyOraMulva.TabStop = True
        Me.lnk_EgyOraMulva.Text = "Egy óra múlva"
        Me.ToolTip1.SetToolTip(Me.lnk_EgyOraMulva, "Pont egy óra múlva emlékeztessen.")
        '
        'lnk_Torles
        '
        Me.lnk_Torles.AutoSize = True
        Me.lnk_Torles.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Torles.Location = New System.Drawing.Point(16, 224)
        Me.lnk_Torles.Name = "lnk_Torles"
        Me.lnk_Torles.Size = New System.Drawing.Size(152, 13)
        Me.lnk_Torles.TabIndex = 3
        Me.lnk_Torles.TabStop = True
        Me.lnk_Torles.Text = "Emlékeztető törlése, elintézése"
        '
        'lbl_Szoveg
        '
        Me.lbl_Szoveg.AutoSize = True
        Me.lbl_Szoveg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Szoveg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Szoveg.Location = New System.Drawing.Point(16, 80)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Szoveg.TabIndex = 6
        Me.lbl_Szoveg.Text = "Szöveg:"
        '
        'txt_Szoveg
        '
        Me.txt_Szoveg.Location = New System.Drawing.Point(16, 96)
        Me.txt_Szoveg.Multiline = True
        Me.txt_Szoveg.Name = "txt_Szoveg"
        Me.txt_Szoveg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Szoveg.Size = New System.Drawing.Size(448, 120)
        Me.txt_Szoveg.TabIndex = 2
        '
        'lbl_UjIdopont
        '
        Me.lbl_UjIdopont.AutoSize = True
        Me.lbl_UjIdopont.BackColor = System.Drawing.Color.Transparent
        Me.lbl_UjIdopont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_UjIdopont.Location = New System.Drawing.Point(152, 24)
        Me.lbl_UjIdopont.Name = "lbl_UjIdopont"
        Me.lbl_UjIdopont.Size = New System.Drawing.Size(69, 13)
        Me.lbl_UjIdopont.TabIndex = 4
        Me.lbl_UjIdopont.Text = "Új időpont:"
        '
        'dtp_MikorUjra
        '
        Me.dtp_MikorUjra.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_MikorUjra.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_MikorUjra.Location = New System.Drawing.Point(152, 40)
        Me.dtp_MikorUjra.Name = "dtp_MikorUjra"
        Me.dtp_MikorUjra.Size = New System.Drawing.Size(128, 20)
        Me.dtp_MikorUjra.TabIndex = 1
        '
        'dtp_Mikor
        '
        Me.dtp_Mikor.CalendarMonthBackground = System.Drawing.SystemColors.Control
        Me.dtp_Mikor.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_Mikor.Enabled = False
        Me.dtp_Mikor.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Mikor.Location = New System.Drawing.Point(16, 40)
        Me.dtp_Mikor.Name = "dtp_Mikor"
        Me.dtp_Mikor.Size = New System.Drawing.Size(128, 20)
        Me.dtp_Mikor.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Eredeti időpont:"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(248, 304)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(120, 48)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Text = "&Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rogzit
        '
        Me.cmd_Rogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rogzit.Image = CType(resources.GetObject("cmd_Rogzit.Image"), System.Drawing.Image)
        Me.cmd_Rogzit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rogzit.Location = New System.Drawing.Point(376, 304)
        Me.cmd_Rogzit.Name = "cmd_Rogzit"
        Me.cmd_Rogzit.Size = New System.Drawing.Size(120, 48)
        Me.cmd_Rogzit.TabIndex = 2
        Me.cmd_Rogzit.Text = "&Rögzít"
        Me.cmd_Rogzit.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chk_EmlekeztetoBuborekHelyettAzonnalForm
        '
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.AutoSize = True
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.BackColor = System.Drawing.Color.Transparent
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.Location = New System.Drawing.Point(16, 272)
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.Name = "chk_EmlekeztetoBuborekHelyettAzonnalForm"
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.Size = New System.Drawing.Size(447, 17)
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.TabIndex = 1
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.TabStop = False
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.Text = "Emlékeztető esetén mindig ez az ablak jelenjen meg a tálcán felbukkanó buborék he" & _
            "lyett."
        Me.chk_EmlekeztetoBuborekHelyettAzonnalForm.UseVisualStyleBackColor = False
        '
        'frm_EgyFeladatElintezese
        '
        Me.AcceptButton = Me.cmd_Rogzit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(513, 369)
        Me.Controls.Add(Me.chk_EmlekeztetoBuborekHelyettAzonnalForm)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rogzit)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EgyFeladatElintezese"
        Me.ShowInTaskbar = False
        Me.Text = "frm_EgyFeladatElintezese"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnk_Torles As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_Szoveg As System.Windows.Forms.Label
    Friend WithEvents txt_Szoveg As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UjIdopont As System.Windows.Forms.Label
    Friend WithEvents dtp_MikorUjra As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_Mikor As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rogzit As System.Windows.Forms.Button
    Friend WithEvents lnk_Holnap As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lnk_EgyOraMulva As System.Windows.Forms.LinkLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chk_EmlekeztetoBuborekHelyettAzonnalForm As System.Windows.Forms.CheckBox
End Class
