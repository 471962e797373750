<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap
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
        Me.lbl_Partner = New System.Windows.Forms.Label()
        Me.lbl_IdegenTetel = New System.Windows.Forms.Label()
        Me.rdo_UgyfellelAzonos = New System.Windows.Forms.RadioButton()
        Me.rdo_SajatTetel = New System.Windows.Forms.RadioButton()
        Me.Usr_ComboKeresovel1 = New Global.most.usr_ComboKeresovel()
        Me.lbl_Valtoszam = New System.Windows.Forms.Label()
        Me.nud_Valtoszam = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label_ESC = New System.Windows.Forms.Label()
        Me.Label_ENTER = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nud_Valtoszam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Partner
        '
        Me.lbl_Partner.AutoSize = True
        Me.lbl_Partner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Partner.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Partner.Name = "lbl_Partner"
        Me.lbl_Partner.TabIndex = 0
        Me.lbl_Partner.Text = ""
        '
        'lbl_IdegenTetel
        '
        Me.lbl_IdegenTetel.AutoSize = True
        Me.lbl_IdegenTetel.Location = New System.Drawing.Point(12, 34)
        Me.lbl_IdegenTetel.Name = "lbl_IdegenTetel"
        Me.lbl_IdegenTetel.TabIndex = 1
        Me.lbl_IdegenTetel.Text = ""
        '
        'rdo_UgyfellelAzonos
        '
        Me.rdo_UgyfellelAzonos.AutoSize = True
        Me.rdo_UgyfellelAzonos.UseVisualStyleBackColor = True
        Me.rdo_UgyfellelAzonos.Checked = True
        Me.rdo_UgyfellelAzonos.TabStop = True
        Me.rdo_UgyfellelAzonos.Location = New System.Drawing.Point(12, 66)
        Me.rdo_UgyfellelAzonos.Name = "rdo_UgyfellelAzonos"
        Me.rdo_UgyfellelAzonos.TabIndex = 2
        Me.rdo_UgyfellelAzonos.Text = "Saját tétel a partner megnevezésével (ha nincs ilyen nevű tétel, létrejön)"
        Me.ToolTip1.SetToolTip(Me.rdo_UgyfellelAzonos, "A partner tétel megnevezésével azonos nevű saját tétel kerül a bizonylatra; ha ilyen még nincs, a tételtörzsbe felvételre kerül.")
        '
        'rdo_SajatTetel
        '
        Me.rdo_SajatTetel.AutoSize = True
        Me.rdo_SajatTetel.UseVisualStyleBackColor = True
        Me.rdo_SajatTetel.Location = New System.Drawing.Point(12, 92)
        Me.rdo_SajatTetel.Name = "rdo_SajatTetel"
        Me.rdo_SajatTetel.TabIndex = 3
        Me.rdo_SajatTetel.Text = "Összekapcsolás egy meglévő saját tétellel"
        Me.ToolTip1.SetToolTip(Me.rdo_SajatTetel, "A partner tétele a kiválasztott saját tétellel lesz összekapcsolva, a következő beolvasásoknál is.")
        '
        'Usr_ComboKeresovel1
        '
        Me.Usr_ComboKeresovel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_ComboKeresovel1.Location = New System.Drawing.Point(32, 116)
        Me.Usr_ComboKeresovel1.Name = "Usr_ComboKeresovel1"
        Me.Usr_ComboKeresovel1.Size = New System.Drawing.Size(560, 45)
        Me.Usr_ComboKeresovel1.TabIndex = 4
        '
        'lbl_Valtoszam
        '
        Me.lbl_Valtoszam.AutoSize = True
        Me.lbl_Valtoszam.Location = New System.Drawing.Point(32, 168)
        Me.lbl_Valtoszam.Name = "lbl_Valtoszam"
        Me.lbl_Valtoszam.TabIndex = 5
        Me.lbl_Valtoszam.Text = "Váltószám (1 partner mennyiségi egység = ennyi saját mennyiségi egység):"
        '
        'nud_Valtoszam
        '
        Me.nud_Valtoszam.DecimalPlaces = 0
        Me.nud_Valtoszam.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_Valtoszam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Valtoszam.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Valtoszam.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Valtoszam.Location = New System.Drawing.Point(32, 186)
        Me.nud_Valtoszam.Name = "nud_Valtoszam"
        Me.nud_Valtoszam.Size = New System.Drawing.Size(100, 20)
        Me.nud_Valtoszam.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.nud_Valtoszam, "Például a partner kartonban, mi darabban tartjuk nyilván: 1 karton = 12 darab.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Location = New System.Drawing.Point(343, 225)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(479, 225)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 8
        Me.cmd_Rendben.Text = "Rendben"
        '
        'Label_ESC
        '
        Me.Label_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ESC.ForeColor = System.Drawing.Color.Green
        Me.Label_ESC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ESC.Location = New System.Drawing.Point(343, 273)
        Me.Label_ESC.Name = "Label_ESC"
        Me.Label_ESC.Size = New System.Drawing.Size(128, 16)
        Me.Label_ESC.TabIndex = 9
        Me.Label_ESC.Text = "ESC"
        '
        'Label_ENTER
        '
        Me.Label_ENTER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ENTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_ENTER.ForeColor = System.Drawing.Color.Green
        Me.Label_ENTER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_ENTER.Location = New System.Drawing.Point(479, 273)
        Me.Label_ENTER.Name = "Label_ENTER"
        Me.Label_ENTER.Size = New System.Drawing.Size(128, 16)
        Me.Label_ENTER.TabIndex = 10
        Me.Label_ENTER.Text = "ENTER"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(620, 300)
        Me.Controls.Add(Me.lbl_Partner)
        Me.Controls.Add(Me.lbl_IdegenTetel)
        Me.Controls.Add(Me.rdo_UgyfellelAzonos)
        Me.Controls.Add(Me.rdo_SajatTetel)
        Me.Controls.Add(Me.Usr_ComboKeresovel1)
        Me.Controls.Add(Me.lbl_Valtoszam)
        Me.Controls.Add(Me.nud_Valtoszam)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label_ESC)
        Me.Controls.Add(Me.Label_ENTER)
        Me.Name = "frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap"
        Me.Text = "frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap"
        CType(Me.nud_Valtoszam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Partner As Label
    Friend WithEvents lbl_IdegenTetel As Label
    Friend WithEvents rdo_UgyfellelAzonos As RadioButton
    Friend WithEvents rdo_SajatTetel As RadioButton
    Friend WithEvents Usr_ComboKeresovel1 As usr_ComboKeresovel
    Friend WithEvents lbl_Valtoszam As Label
    Friend WithEvents nud_Valtoszam As NumericUpDown
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label_ESC As Label
    Friend WithEvents Label_ENTER As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
