<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_TelelTorzs_AkcioBeallitasa_AdatlapAdatlap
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp_End = New System.Windows.Forms.DateTimePicker()
        Me.dtp_Start = New System.Windows.Forms.DateTimePicker()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdo_EgyformaAr = New System.Windows.Forms.RadioButton()
        Me.nud_EgyformaAr = New System.Windows.Forms.NumericUpDown()
        Me.rdo_Szazalekos = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nud_SzazalekosKedvezmeny = New System.Windows.Forms.NumericUpDown()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_EgyformaAr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_SzazalekosKedvezmeny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(545, 489)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(681, 489)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(545, 442)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 38
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(681, 442)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 39
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dtp_End)
        Me.GroupBox1.Controls.Add(Me.dtp_Start)
        Me.GroupBox1.Controls.Add(Me.txt_Megjegyzes)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(797, 424)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Kezdő időpont:"
        '
        'dtp_End
        '
        Me.dtp_End.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_End.Location = New System.Drawing.Point(20, 98)
        Me.dtp_End.Name = "dtp_End"
        Me.dtp_End.Size = New System.Drawing.Size(200, 20)
        Me.dtp_End.TabIndex = 3
        '
        'dtp_Start
        '
        Me.dtp_Start.CustomFormat = "yyyy.MM.dd HH:mm"
        Me.dtp_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Start.Location = New System.Drawing.Point(20, 44)
        Me.dtp_Start.Name = "dtp_Start"
        Me.dtp_Start.Size = New System.Drawing.Size(200, 20)
        Me.dtp_Start.TabIndex = 2
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(20, 146)
        Me.txt_Megjegyzes.MaxLength = 100
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(272, 20)
        Me.txt_Megjegyzes.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Megjegyzés:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Befejező időpont:"
        '
        'rdo_EgyformaAr
        '
        Me.rdo_EgyformaAr.AutoSize = True
        Me.rdo_EgyformaAr.Location = New System.Drawing.Point(25, 29)
        Me.rdo_EgyformaAr.Name = "rdo_EgyformaAr"
        Me.rdo_EgyformaAr.Size = New System.Drawing.Size(173, 17)
        Me.rdo_EgyformaAr.TabIndex = 6
        Me.rdo_EgyformaAr.TabStop = True
        Me.rdo_EgyformaAr.Text = "Legyen mind egyforma nettó ár:"
        Me.rdo_EgyformaAr.UseVisualStyleBackColor = True
        '
        'nud_EgyformaAr
        '
        Me.nud_EgyformaAr.DecimalPlaces = 4
        Me.nud_EgyformaAr.Location = New System.Drawing.Point(44, 52)
        Me.nud_EgyformaAr.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_EgyformaAr.Name = "nud_EgyformaAr"
        Me.nud_EgyformaAr.Size = New System.Drawing.Size(120, 20)
        Me.nud_EgyformaAr.TabIndex = 7
        '
        'rdo_Szazalekos
        '
        Me.rdo_Szazalekos.AutoSize = True
        Me.rdo_Szazalekos.Location = New System.Drawing.Point(28, 94)
        Me.rdo_Szazalekos.Name = "rdo_Szazalekos"
        Me.rdo_Szazalekos.Size = New System.Drawing.Size(145, 17)
        Me.rdo_Szazalekos.TabIndex = 8
        Me.rdo_Szazalekos.TabStop = True
        Me.rdo_Szazalekos.Text = "Százalékos kedvezmény:"
        Me.rdo_Szazalekos.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.nud_SzazalekosKedvezmeny)
        Me.GroupBox2.Controls.Add(Me.rdo_EgyformaAr)
        Me.GroupBox2.Controls.Add(Me.rdo_Szazalekos)
        Me.GroupBox2.Controls.Add(Me.nud_EgyformaAr)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(755, 164)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Akciós ár képzése"
        '
        'nud_SzazalekosKedvezmeny
        '
        Me.nud_SzazalekosKedvezmeny.Location = New System.Drawing.Point(44, 117)
        Me.nud_SzazalekosKedvezmeny.Name = "nud_SzazalekosKedvezmeny"
        Me.nud_SzazalekosKedvezmeny.Size = New System.Drawing.Size(120, 20)
        Me.nud_SzazalekosKedvezmeny.TabIndex = 9
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_TelelTorzs_AkcioBeallitasa_AdatlapAdatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(822, 515)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_t_TelelTorzs_AkcioBeallitasa_AdatlapAdatlap"
        Me.Text = "frm_t_TelelTorzs_AkcioBeallitasa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_EgyformaAr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud_SzazalekosKedvezmeny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_Start As System.Windows.Forms.DateTimePicker
    Friend WithEvents txt_Megjegyzes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nud_SzazalekosKedvezmeny As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdo_EgyformaAr As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Szazalekos As System.Windows.Forms.RadioButton
    Friend WithEvents nud_EgyformaAr As System.Windows.Forms.NumericUpDown
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
