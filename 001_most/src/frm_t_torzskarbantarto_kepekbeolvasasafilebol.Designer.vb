<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_torzskarbantarto_kepekbeolvasasafilebol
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
        Me.lbl_Mappa = New System.Windows.Forms.Label()
        Me.txt_Mappa = New System.Windows.Forms.TextBox()
        Me.cmd_Tallozas = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdo_Cikkszam = New System.Windows.Forms.RadioButton()
        Me.rdo_Vonalkod = New System.Windows.Forms.RadioButton()
        Me.rdo_TetelID = New System.Windows.Forms.RadioButton()
        Me.lbl_Kephely = New System.Windows.Forms.Label()
        Me.nud_Kephely = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_Kephely, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Mappa
        '
        Me.lbl_Mappa.AutoSize = True
        Me.lbl_Mappa.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Mappa.Name = "lbl_Mappa"
        Me.lbl_Mappa.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Mappa.TabIndex = 0
        Me.lbl_Mappa.Text = "Mappa:"
        '
        'txt_Mappa
        '
        Me.txt_Mappa.Location = New System.Drawing.Point(130, 12)
        Me.txt_Mappa.Name = "txt_Mappa"
        Me.txt_Mappa.Size = New System.Drawing.Size(370, 20)
        Me.txt_Mappa.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Mappa, "A tételek képeit tartalmazó mappa. A fájl neve (kiterjesztés nélkül) azonosítja a tételt.")
        '
        'cmd_Tallozas
        '
        Me.cmd_Tallozas.Location = New System.Drawing.Point(506, 10)
        Me.cmd_Tallozas.Name = "cmd_Tallozas"
        Me.cmd_Tallozas.Size = New System.Drawing.Size(40, 24)
        Me.cmd_Tallozas.TabIndex = 2
        Me.cmd_Tallozas.Text = "..."
        Me.cmd_Tallozas.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdo_Cikkszam)
        Me.GroupBox1.Controls.Add(Me.rdo_Vonalkod)
        Me.GroupBox1.Controls.Add(Me.rdo_TetelID)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(534, 50)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "A fájl neve a tétel"
        Me.GroupBox1.TabStop = False
        '
        'rdo_Cikkszam
        '
        Me.rdo_Cikkszam.AutoSize = True
        Me.rdo_Cikkszam.Checked = True
        Me.rdo_Cikkszam.Location = New System.Drawing.Point(15, 20)
        Me.rdo_Cikkszam.Name = "rdo_Cikkszam"
        Me.rdo_Cikkszam.Size = New System.Drawing.Size(200, 17)
        Me.rdo_Cikkszam.TabIndex = 0
        Me.rdo_Cikkszam.Text = "cikkszáma"
        Me.rdo_Cikkszam.UseVisualStyleBackColor = True
        '
        'rdo_Vonalkod
        '
        Me.rdo_Vonalkod.AutoSize = True
        Me.rdo_Vonalkod.Location = New System.Drawing.Point(180, 20)
        Me.rdo_Vonalkod.Name = "rdo_Vonalkod"
        Me.rdo_Vonalkod.Size = New System.Drawing.Size(200, 17)
        Me.rdo_Vonalkod.TabIndex = 1
        Me.rdo_Vonalkod.Text = "vonalkódja"
        Me.rdo_Vonalkod.UseVisualStyleBackColor = True
        '
        'rdo_TetelID
        '
        Me.rdo_TetelID.AutoSize = True
        Me.rdo_TetelID.Location = New System.Drawing.Point(345, 20)
        Me.rdo_TetelID.Name = "rdo_TetelID"
        Me.rdo_TetelID.Size = New System.Drawing.Size(200, 17)
        Me.rdo_TetelID.TabIndex = 2
        Me.rdo_TetelID.Text = "tétel ID-je"
        Me.rdo_TetelID.UseVisualStyleBackColor = True
        '
        'lbl_Kephely
        '
        Me.lbl_Kephely.AutoSize = True
        Me.lbl_Kephely.Location = New System.Drawing.Point(12, 107)
        Me.lbl_Kephely.Name = "lbl_Kephely"
        Me.lbl_Kephely.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Kephely.TabIndex = 4
        Me.lbl_Kephely.Text = "Képhely (1-6):"
        '
        'nud_Kephely
        '
        Me.nud_Kephely.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nud_Kephely.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Kephely.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Kephely.Location = New System.Drawing.Point(130, 104)
        Me.nud_Kephely.Name = "nud_Kephely"
        Me.nud_Kephely.Size = New System.Drawing.Size(60, 20)
        Me.nud_Kephely.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.nud_Kephely, "A tétel Képek ablakának ennyiedik helyére kerül a kép; az ott lévő kép felülíródik.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(278, 170)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(419, 170)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 7
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_torzskarbantarto_kepekbeolvasasafilebol
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(560, 230)
        Me.Controls.Add(Me.lbl_Mappa)
        Me.Controls.Add(Me.txt_Mappa)
        Me.Controls.Add(Me.cmd_Tallozas)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_Kephely)
        Me.Controls.Add(Me.nud_Kephely)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_t_torzskarbantarto_kepekbeolvasasafilebol"
        Me.Text = "frm_t_torzskarbantarto_kepekbeolvasasafilebol"
        CType(Me.nud_Kephely, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Mappa As System.Windows.Forms.Label
    Friend WithEvents txt_Mappa As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Tallozas As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Cikkszam As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Vonalkod As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_TetelID As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Kephely As System.Windows.Forms.Label
    Friend WithEvents nud_Kephely As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
