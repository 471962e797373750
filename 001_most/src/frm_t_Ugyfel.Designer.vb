<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Ugyfel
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
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.chk_InaktivakIs = New System.Windows.Forms.CheckBox()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.cmd_Nyomtatas = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 40)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1000, 440)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.chk_InaktivakIs.AutoSize = True
        Me.chk_InaktivakIs.Location = New System.Drawing.Point(16, 14)
        Me.chk_InaktivakIs.Name = "chk_InaktivakIs"
        Me.chk_InaktivakIs.TabIndex = 1
        Me.chk_InaktivakIs.Text = "Inaktív ügyfelek is"
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Location = New System.Drawing.Point(16, 492)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Felvitel.TabIndex = 2
        Me.cmd_Felvitel.Text = "Új ügyfél"
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új ügyfél felvitele a törzsbe.")
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Location = New System.Drawing.Point(152, 492)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Modositas.TabIndex = 3
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "A kijelölt ügyfél adatlapjának megnyitása.")
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Location = New System.Drawing.Point(288, 492)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Torles.TabIndex = 4
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt ügyfelek törlése a törzsből. A kiállított bizonylatok az ügyfél adatait megőrzik.")
        Me.cmd_Nyomtatas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtatas.Location = New System.Drawing.Point(424, 492)
        Me.cmd_Nyomtatas.Name = "cmd_Nyomtatas"
        Me.cmd_Nyomtatas.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Nyomtatas.TabIndex = 5
        Me.cmd_Nyomtatas.Text = "Nyomtatás"
        Me.cmd_Nyomtatas.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Location = New System.Drawing.Point(887, 492)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 552)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.chk_InaktivakIs)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.cmd_Nyomtatas)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Name = "frm_t_Ugyfel"
        Me.Text = "Ügyfelek"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents chk_InaktivakIs As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Felvitel As System.Windows.Forms.Button
    Friend WithEvents cmd_Modositas As System.Windows.Forms.Button
    Friend WithEvents cmd_Torles As System.Windows.Forms.Button
    Friend WithEvents cmd_Nyomtatas As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
