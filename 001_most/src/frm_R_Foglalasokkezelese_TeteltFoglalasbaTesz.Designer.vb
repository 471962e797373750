<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz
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
        Me.lbl_Tetel = New System.Windows.Forms.Label()
        Me.lbl_Ugyfel = New System.Windows.Forms.Label()
        Me.lbl_Raktarak = New System.Windows.Forms.Label()
        Me.Usr_datagridview1 = New Global.most.usr_datagridview()
        Me.lbl_Mennyiseg = New System.Windows.Forms.Label()
        Me.nud_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LefoglalvaEddig = New System.Windows.Forms.Label()
        Me.dtp_LefoglalvaEddig = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Megjegyzes = New System.Windows.Forms.Label()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label_ESC = New System.Windows.Forms.Label()
        Me.Label_ENTER = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Tetel
        '
        Me.lbl_Tetel.AutoSize = True
        Me.lbl_Tetel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Tetel.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Tetel.Name = "lbl_Tetel"
        Me.lbl_Tetel.TabIndex = 0
        Me.lbl_Tetel.Text = ""
        '
        'lbl_Ugyfel
        '
        Me.lbl_Ugyfel.AutoSize = True
        Me.lbl_Ugyfel.Location = New System.Drawing.Point(12, 34)
        Me.lbl_Ugyfel.Name = "lbl_Ugyfel"
        Me.lbl_Ugyfel.TabIndex = 1
        Me.lbl_Ugyfel.Text = ""
        '
        'lbl_Raktarak
        '
        Me.lbl_Raktarak.AutoSize = True
        Me.lbl_Raktarak.Location = New System.Drawing.Point(12, 60)
        Me.lbl_Raktarak.Name = "lbl_Raktarak"
        Me.lbl_Raktarak.TabIndex = 2
        Me.lbl_Raktarak.Text = "Raktár (szabad készlettel):"
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 78)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(596, 150)
        Me.Usr_datagridview1.TabIndex = 3
        '
        'lbl_Mennyiseg
        '
        Me.lbl_Mennyiseg.AutoSize = True
        Me.lbl_Mennyiseg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Mennyiseg.Location = New System.Drawing.Point(12, 244)
        Me.lbl_Mennyiseg.Name = "lbl_Mennyiseg"
        Me.lbl_Mennyiseg.TabIndex = 4
        Me.lbl_Mennyiseg.Text = "Foglalandó mennyiség:"
        '
        'nud_Mennyiseg
        '
        Me.nud_Mennyiseg.DecimalPlaces = 2
        Me.nud_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Mennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Mennyiseg.Location = New System.Drawing.Point(200, 242)
        Me.nud_Mennyiseg.Name = "nud_Mennyiseg"
        Me.nud_Mennyiseg.Size = New System.Drawing.Size(120, 20)
        Me.nud_Mennyiseg.TabIndex = 5
        '
        'lbl_LefoglalvaEddig
        '
        Me.lbl_LefoglalvaEddig.AutoSize = True
        Me.lbl_LefoglalvaEddig.Location = New System.Drawing.Point(12, 274)
        Me.lbl_LefoglalvaEddig.Name = "lbl_LefoglalvaEddig"
        Me.lbl_LefoglalvaEddig.TabIndex = 6
        Me.lbl_LefoglalvaEddig.Text = "Lefoglalva eddig:"
        '
        'dtp_LefoglalvaEddig
        '
        Me.dtp_LefoglalvaEddig.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_LefoglalvaEddig.Location = New System.Drawing.Point(200, 272)
        Me.dtp_LefoglalvaEddig.Name = "dtp_LefoglalvaEddig"
        Me.dtp_LefoglalvaEddig.Size = New System.Drawing.Size(120, 20)
        Me.dtp_LefoglalvaEddig.TabIndex = 7
        '
        'lbl_Megjegyzes
        '
        Me.lbl_Megjegyzes.AutoSize = True
        Me.lbl_Megjegyzes.Location = New System.Drawing.Point(12, 304)
        Me.lbl_Megjegyzes.Name = "lbl_Megjegyzes"
        Me.lbl_Megjegyzes.TabIndex = 8
        Me.lbl_Megjegyzes.Text = "Megjegyzés:"
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.MaxLength = 250
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(200, 300)
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(408, 20)
        Me.txt_Megjegyzes.TabIndex = 9
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Location = New System.Drawing.Point(343, 345)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 10
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(479, 345)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 11
        Me.cmd_Rendben.Text = "Rendben"
        '
        'Label_ESC
        '
        Me.Label_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ESC.ForeColor = System.Drawing.Color.Green
        Me.Label_ESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ESC.Location = New System.Drawing.Point(343, 393)
        Me.Label_ESC.Name = "Label_ESC"
        Me.Label_ESC.Size = New System.Drawing.Size(128, 16)
        Me.Label_ESC.TabIndex = 12
        Me.Label_ESC.Text = "ESC"
        '
        'Label_ENTER
        '
        Me.Label_ENTER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ENTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ENTER.ForeColor = System.Drawing.Color.Green
        Me.Label_ENTER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ENTER.Location = New System.Drawing.Point(479, 393)
        Me.Label_ENTER.Name = "Label_ENTER"
        Me.Label_ENTER.Size = New System.Drawing.Size(128, 16)
        Me.Label_ENTER.TabIndex = 13
        Me.Label_ENTER.Text = "ENTER"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(620, 420)
        Me.Controls.Add(Me.lbl_Tetel)
        Me.Controls.Add(Me.lbl_Ugyfel)
        Me.Controls.Add(Me.lbl_Raktarak)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.lbl_Mennyiseg)
        Me.Controls.Add(Me.nud_Mennyiseg)
        Me.Controls.Add(Me.lbl_LefoglalvaEddig)
        Me.Controls.Add(Me.dtp_LefoglalvaEddig)
        Me.Controls.Add(Me.lbl_Megjegyzes)
        Me.Controls.Add(Me.txt_Megjegyzes)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label_ESC)
        Me.Controls.Add(Me.Label_ENTER)
        Me.Name = "frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz"
        Me.Text = "frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz"
        CType(Me.nud_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Tetel As Label
    Friend WithEvents lbl_Ugyfel As Label
    Friend WithEvents lbl_Raktarak As Label
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents lbl_Mennyiseg As Label
    Friend WithEvents nud_Mennyiseg As NumericUpDown
    Friend WithEvents lbl_LefoglalvaEddig As Label
    Friend WithEvents dtp_LefoglalvaEddig As DateTimePicker
    Friend WithEvents lbl_Megjegyzes As Label
    Friend WithEvents txt_Megjegyzes As TextBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label_ESC As Label
    Friend WithEvents Label_ENTER As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
