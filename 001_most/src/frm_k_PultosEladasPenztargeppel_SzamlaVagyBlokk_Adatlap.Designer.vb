<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap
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
        Me.lbl_Fizetendo = New System.Windows.Forms.Label()
        Me.grp_FizetesiMod = New System.Windows.Forms.GroupBox()
        Me.rdo_Keszpenz = New System.Windows.Forms.RadioButton()
        Me.rdo_Bankkartya = New System.Windows.Forms.RadioButton()
        Me.grp_Bizonylat = New System.Windows.Forms.GroupBox()
        Me.rdo_Nyugta = New System.Windows.Forms.RadioButton()
        Me.rdo_AdougyiSzamla = New System.Windows.Forms.RadioButton()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_FizetesiMod.SuspendLayout()
        Me.grp_Bizonylat.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.lbl_Fizetendo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Fizetendo.Location = New System.Drawing.Point(16, 12)
        Me.lbl_Fizetendo.Name = "lbl_Fizetendo"
        Me.lbl_Fizetendo.Size = New System.Drawing.Size(400, 40)
        Me.lbl_Fizetendo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        Me.grp_FizetesiMod.Controls.Add(Me.rdo_Keszpenz)
        Me.grp_FizetesiMod.Controls.Add(Me.rdo_Bankkartya)
        Me.grp_FizetesiMod.Location = New System.Drawing.Point(16, 60)
        Me.grp_FizetesiMod.Name = "grp_FizetesiMod"
        Me.grp_FizetesiMod.Size = New System.Drawing.Size(196, 80)
        Me.grp_FizetesiMod.TabIndex = 0
        Me.grp_FizetesiMod.TabStop = False
        Me.grp_FizetesiMod.Text = "Fizetési mód"
        Me.rdo_Keszpenz.AutoSize = True
        Me.rdo_Keszpenz.Location = New System.Drawing.Point(16, 24)
        Me.rdo_Keszpenz.Name = "rdo_Keszpenz"
        Me.rdo_Keszpenz.TabIndex = 0
        Me.rdo_Keszpenz.TabStop = True
        Me.rdo_Keszpenz.Tag = 0
        Me.rdo_Keszpenz.Text = "Készpénz"
        Me.rdo_Bankkartya.AutoSize = True
        Me.rdo_Bankkartya.Location = New System.Drawing.Point(16, 48)
        Me.rdo_Bankkartya.Name = "rdo_Bankkartya"
        Me.rdo_Bankkartya.TabIndex = 1
        Me.rdo_Bankkartya.Tag = 0
        Me.rdo_Bankkartya.Text = "Bankkártya"
        '
        Me.grp_Bizonylat.Controls.Add(Me.rdo_Nyugta)
        Me.grp_Bizonylat.Controls.Add(Me.rdo_AdougyiSzamla)
        Me.grp_Bizonylat.Location = New System.Drawing.Point(220, 60)
        Me.grp_Bizonylat.Name = "grp_Bizonylat"
        Me.grp_Bizonylat.Size = New System.Drawing.Size(196, 80)
        Me.grp_Bizonylat.TabIndex = 1
        Me.grp_Bizonylat.TabStop = False
        Me.grp_Bizonylat.Text = "Bizonylat"
        Me.rdo_Nyugta.AutoSize = True
        Me.rdo_Nyugta.Checked = True
        Me.rdo_Nyugta.Location = New System.Drawing.Point(16, 24)
        Me.rdo_Nyugta.Name = "rdo_Nyugta"
        Me.rdo_Nyugta.TabIndex = 0
        Me.rdo_Nyugta.TabStop = True
        Me.rdo_Nyugta.Text = "Nyugta"
        Me.rdo_AdougyiSzamla.AutoSize = True
        Me.rdo_AdougyiSzamla.Location = New System.Drawing.Point(16, 48)
        Me.rdo_AdougyiSzamla.Name = "rdo_AdougyiSzamla"
        Me.rdo_AdougyiSzamla.TabIndex = 1
        Me.rdo_AdougyiSzamla.Text = "Adóügyi számla"
        Me.ToolTip1.SetToolTip(Me.rdo_AdougyiSzamla, "A nyugta nem kerül nyomtatásra, helyette a nyugta alapján számla készül.")
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(151, 152)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(287, 152)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Text = "Rögzít"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(432, 212)
        Me.Controls.Add(Me.lbl_Fizetendo)
        Me.Controls.Add(Me.grp_FizetesiMod)
        Me.Controls.Add(Me.grp_Bizonylat)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap"
        Me.Text = "Fizetés"
        Me.grp_FizetesiMod.ResumeLayout(False)
        Me.grp_FizetesiMod.PerformLayout()
        Me.grp_Bizonylat.ResumeLayout(False)
        Me.grp_Bizonylat.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Fizetendo As System.Windows.Forms.Label
    Friend WithEvents grp_FizetesiMod As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Keszpenz As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Bankkartya As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Bizonylat As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Nyugta As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_AdougyiSzamla As System.Windows.Forms.RadioButton
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
