<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_Rendben = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_SargaCsekkNyomtatasKorekcioXmm = New System.Windows.Forms.NumericUpDown()
        Me.nud_SargaCsekkNyomtatasKorekcioYmm = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_SargaCsekkNyomtatasKorekcioXmm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SargaCsekkNyomtatasKorekcioYmm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nud_SargaCsekkNyomtatasKorekcioYmm)
        Me.GroupBox1.Controls.Add(Me.nud_SargaCsekkNyomtatasKorekcioXmm)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 148)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(292, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Rendben
        '
        Me.lbl_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Rendben.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Rendben.ForeColor = System.Drawing.Color.Green
        Me.lbl_Rendben.Location = New System.Drawing.Point(428, 223)
        Me.lbl_Rendben.Name = "lbl_Rendben"
        Me.lbl_Rendben.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Rendben.TabIndex = 36
        Me.lbl_Rendben.Text = "ENTER"
        Me.lbl_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(292, 175)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(428, 175)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 35
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nyomtatási pozíció korrigálása:"
        '
        'nud_SargaCsekkNyomtatasKorekcioXmm
        '
        Me.nud_SargaCsekkNyomtatasKorekcioXmm.Location = New System.Drawing.Point(52, 78)
        Me.nud_SargaCsekkNyomtatasKorekcioXmm.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_SargaCsekkNyomtatasKorekcioXmm.Name = "nud_SargaCsekkNyomtatasKorekcioXmm"
        Me.nud_SargaCsekkNyomtatasKorekcioXmm.Size = New System.Drawing.Size(50, 20)
        Me.nud_SargaCsekkNyomtatasKorekcioXmm.TabIndex = 1
        '
        'nud_SargaCsekkNyomtatasKorekcioYmm
        '
        Me.nud_SargaCsekkNyomtatasKorekcioYmm.Location = New System.Drawing.Point(206, 78)
        Me.nud_SargaCsekkNyomtatasKorekcioYmm.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_SargaCsekkNyomtatasKorekcioYmm.Name = "nud_SargaCsekkNyomtatasKorekcioYmm"
        Me.nud_SargaCsekkNyomtatasKorekcioYmm.Size = New System.Drawing.Size(50, 20)
        Me.nud_SargaCsekkNyomtatasKorekcioYmm.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Korrekció X irányba (mm):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(203, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Korrekció Y irányba (mm):"
        '
        'frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 249)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap"
        Me.Text = "frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallit"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_SargaCsekkNyomtatasKorekcioXmm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SargaCsekkNyomtatasKorekcioYmm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents nud_SargaCsekkNyomtatasKorekcioYmm As NumericUpDown
    Friend WithEvents nud_SargaCsekkNyomtatasKorekcioXmm As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbl_Rendben As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
End Class
