<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_raktarak_urites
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
        Me.lbl_Raktar = New System.Windows.Forms.Label()
        Me.lbl_Leiras = New System.Windows.Forms.Label()
        Me.chk_Mozgasok = New System.Windows.Forms.CheckBox()
        Me.dtp_Eddig = New System.Windows.Forms.DateTimePicker()
        Me.chk_Keszlet = New System.Windows.Forms.CheckBox()
        Me.chk_Foglalasok = New System.Windows.Forms.CheckBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label_ESC = New System.Windows.Forms.Label()
        Me.Label_ENTER = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Raktar
        '
        Me.lbl_Raktar.AutoSize = True
        Me.lbl_Raktar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Raktar.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Raktar.Name = "lbl_Raktar"
        Me.lbl_Raktar.TabIndex = 0
        Me.lbl_Raktar.Text = ""
        '
        'lbl_Leiras
        '
        Me.lbl_Leiras.Location = New System.Drawing.Point(12, 36)
        Me.lbl_Leiras.Name = "lbl_Leiras"
        Me.lbl_Leiras.Size = New System.Drawing.Size(560, 30)
        Me.lbl_Leiras.TabIndex = 1
        Me.lbl_Leiras.Text = "A kiválasztott raktárral kapcsolatos adatok részleges törlése. A törlés nem vonható vissza, előtte adatmentés javasolt."
        '
        'chk_Mozgasok
        '
        Me.chk_Mozgasok.AutoSize = True
        Me.chk_Mozgasok.UseVisualStyleBackColor = True
        Me.chk_Mozgasok.Location = New System.Drawing.Point(24, 76)
        Me.chk_Mozgasok.Name = "chk_Mozgasok"
        Me.chk_Mozgasok.TabIndex = 2
        Me.chk_Mozgasok.Text = "Raktári bizonylatok (készletmozgások) törlése eddig a napig:"
        Me.ToolTip1.SetToolTip(Me.chk_Mozgasok, "A raktár, mint alap- vagy partner raktár bizonylatai a tételeikkel együtt.")
        '
        'dtp_Eddig
        '
        Me.dtp_Eddig.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_Eddig.Location = New System.Drawing.Point(44, 98)
        Me.dtp_Eddig.Name = "dtp_Eddig"
        Me.dtp_Eddig.Size = New System.Drawing.Size(130, 20)
        Me.dtp_Eddig.TabIndex = 3
        '
        'chk_Keszlet
        '
        Me.chk_Keszlet.AutoSize = True
        Me.chk_Keszlet.UseVisualStyleBackColor = True
        Me.chk_Keszlet.Location = New System.Drawing.Point(24, 132)
        Me.chk_Keszlet.Name = "chk_Keszlet"
        Me.chk_Keszlet.TabIndex = 4
        Me.chk_Keszlet.Text = "Készlet sorok törlése (lejárati dátumokkal és gyári számokkal együtt)"
        '
        'chk_Foglalasok
        '
        Me.chk_Foglalasok.AutoSize = True
        Me.chk_Foglalasok.UseVisualStyleBackColor = True
        Me.chk_Foglalasok.Location = New System.Drawing.Point(24, 158)
        Me.chk_Foglalasok.Name = "chk_Foglalasok"
        Me.chk_Foglalasok.TabIndex = 5
        Me.chk_Foglalasok.Text = "Készlet foglalások törlése"
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Location = New System.Drawing.Point(323, 195)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(459, 195)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 7
        Me.cmd_Rendben.Text = "Rendben"
        '
        'Label_ESC
        '
        Me.Label_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ESC.ForeColor = System.Drawing.Color.Green
        Me.Label_ESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ESC.Location = New System.Drawing.Point(323, 243)
        Me.Label_ESC.Name = "Label_ESC"
        Me.Label_ESC.Size = New System.Drawing.Size(128, 16)
        Me.Label_ESC.TabIndex = 8
        Me.Label_ESC.Text = "ESC"
        '
        'Label_ENTER
        '
        Me.Label_ENTER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ENTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ENTER.ForeColor = System.Drawing.Color.Green
        Me.Label_ENTER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ENTER.Location = New System.Drawing.Point(459, 243)
        Me.Label_ENTER.Name = "Label_ENTER"
        Me.Label_ENTER.Size = New System.Drawing.Size(128, 16)
        Me.Label_ENTER.TabIndex = 9
        Me.Label_ENTER.Text = "ENTER"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_raktarak_urites
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(600, 270)
        Me.Controls.Add(Me.lbl_Raktar)
        Me.Controls.Add(Me.lbl_Leiras)
        Me.Controls.Add(Me.chk_Mozgasok)
        Me.Controls.Add(Me.dtp_Eddig)
        Me.Controls.Add(Me.chk_Keszlet)
        Me.Controls.Add(Me.chk_Foglalasok)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label_ESC)
        Me.Controls.Add(Me.Label_ENTER)
        Me.Name = "frm_t_raktarak_urites"
        Me.Text = "frm_t_raktarak_urites"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Raktar As Label
    Friend WithEvents lbl_Leiras As Label
    Friend WithEvents chk_Mozgasok As CheckBox
    Friend WithEvents dtp_Eddig As DateTimePicker
    Friend WithEvents chk_Keszlet As CheckBox
    Friend WithEvents chk_Foglalasok As CheckBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label_ESC As Label
    Friend WithEvents Label_ENTER As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
