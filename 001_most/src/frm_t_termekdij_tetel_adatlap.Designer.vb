<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_termekdij_tetel_adatlap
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
        Me.lbl_Kodcsoport = New System.Windows.Forms.Label()
        Me.cmb_Kodcsoport = New System.Windows.Forms.ComboBox()
        Me.lbl_Pozicio = New System.Windows.Forms.Label()
        Me.txt_Pozicio = New System.Windows.Forms.TextBox()
        Me.lbl_Kod = New System.Windows.Forms.Label()
        Me.txt_Kod = New System.Windows.Forms.TextBox()
        Me.lbl_Kategoria = New System.Windows.Forms.Label()
        Me.cmb_Kategoria = New System.Windows.Forms.ComboBox()
        Me.lbl_Megnevezes = New System.Windows.Forms.Label()
        Me.txt_Megnevezes = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Kodcsoport
        '
        Me.lbl_Kodcsoport.AutoSize = True
        Me.lbl_Kodcsoport.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Kodcsoport.Name = "lbl_Kodcsoport"
        Me.lbl_Kodcsoport.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Kodcsoport.TabIndex = 0
        Me.lbl_Kodcsoport.Text = "Kódcsoport:"
        '
        'cmb_Kodcsoport
        '
        Me.cmb_Kodcsoport.Location = New System.Drawing.Point(120, 12)
        Me.cmb_Kodcsoport.Name = "cmb_Kodcsoport"
        Me.cmb_Kodcsoport.Size = New System.Drawing.Size(120, 21)
        Me.cmb_Kodcsoport.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_Kodcsoport, "CSK: csomagolószer, KT: termékdíjköteles termék, HKT: hulladékkezelési kód.")
        '
        'lbl_Pozicio
        '
        Me.lbl_Pozicio.AutoSize = True
        Me.lbl_Pozicio.Location = New System.Drawing.Point(12, 44)
        Me.lbl_Pozicio.Name = "lbl_Pozicio"
        Me.lbl_Pozicio.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Pozicio.TabIndex = 2
        Me.lbl_Pozicio.Text = "Pozíció:"
        '
        'txt_Pozicio
        '
        Me.txt_Pozicio.MaxLength = 10
        Me.txt_Pozicio.Location = New System.Drawing.Point(120, 41)
        Me.txt_Pozicio.Name = "txt_Pozicio"
        Me.txt_Pozicio.Size = New System.Drawing.Size(60, 20)
        Me.txt_Pozicio.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_Pozicio, "A kód helye a kódrendszerben, például: 1, 23, 45, 67.")
        '
        'lbl_Kod
        '
        Me.lbl_Kod.AutoSize = True
        Me.lbl_Kod.Location = New System.Drawing.Point(12, 73)
        Me.lbl_Kod.Name = "lbl_Kod"
        Me.lbl_Kod.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Kod.TabIndex = 4
        Me.lbl_Kod.Text = "Kód:"
        '
        'txt_Kod
        '
        Me.txt_Kod.MaxLength = 10
        Me.txt_Kod.Location = New System.Drawing.Point(120, 70)
        Me.txt_Kod.Name = "txt_Kod"
        Me.txt_Kod.Size = New System.Drawing.Size(60, 20)
        Me.txt_Kod.TabIndex = 5
        '
        'lbl_Kategoria
        '
        Me.lbl_Kategoria.AutoSize = True
        Me.lbl_Kategoria.Location = New System.Drawing.Point(12, 102)
        Me.lbl_Kategoria.Name = "lbl_Kategoria"
        Me.lbl_Kategoria.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Kategoria.TabIndex = 6
        Me.lbl_Kategoria.Text = "Kategória:"
        '
        'cmb_Kategoria
        '
        Me.cmb_Kategoria.Location = New System.Drawing.Point(120, 99)
        Me.cmb_Kategoria.Name = "cmb_Kategoria"
        Me.cmb_Kategoria.Size = New System.Drawing.Size(425, 21)
        Me.cmb_Kategoria.TabIndex = 7
        '
        'lbl_Megnevezes
        '
        Me.lbl_Megnevezes.AutoSize = True
        Me.lbl_Megnevezes.Location = New System.Drawing.Point(12, 131)
        Me.lbl_Megnevezes.Name = "lbl_Megnevezes"
        Me.lbl_Megnevezes.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Megnevezes.TabIndex = 8
        Me.lbl_Megnevezes.Text = "Megnevezés:"
        '
        'txt_Megnevezes
        '
        Me.txt_Megnevezes.MaxLength = 255
        Me.txt_Megnevezes.Location = New System.Drawing.Point(120, 128)
        Me.txt_Megnevezes.Name = "txt_Megnevezes"
        Me.txt_Megnevezes.Size = New System.Drawing.Size(425, 20)
        Me.txt_Megnevezes.TabIndex = 9
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(278, 190)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 10
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(419, 190)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 11
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_termekdij_tetel_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(560, 250)
        Me.Controls.Add(Me.lbl_Kodcsoport)
        Me.Controls.Add(Me.cmb_Kodcsoport)
        Me.Controls.Add(Me.lbl_Pozicio)
        Me.Controls.Add(Me.txt_Pozicio)
        Me.Controls.Add(Me.lbl_Kod)
        Me.Controls.Add(Me.txt_Kod)
        Me.Controls.Add(Me.lbl_Kategoria)
        Me.Controls.Add(Me.cmb_Kategoria)
        Me.Controls.Add(Me.lbl_Megnevezes)
        Me.Controls.Add(Me.txt_Megnevezes)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_t_termekdij_tetel_adatlap"
        Me.Text = "frm_t_termekdij_tetel_adatlap"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Kodcsoport As System.Windows.Forms.Label
    Friend WithEvents cmb_Kodcsoport As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Pozicio As System.Windows.Forms.Label
    Friend WithEvents txt_Pozicio As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Kod As System.Windows.Forms.Label
    Friend WithEvents txt_Kod As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Kategoria As System.Windows.Forms.Label
    Friend WithEvents cmb_Kategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Megnevezes As System.Windows.Forms.Label
    Friend WithEvents txt_Megnevezes As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
