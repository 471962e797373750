<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_DokumentumKitoltoSablonok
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
        Me.lbl_BizonylatAlapja = New System.Windows.Forms.Label()
        Me.cmb_BizonylatAlapja = New System.Windows.Forms.ComboBox()
        Me.Usr_datagridview1 = New Global.most.usr_datagridview()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_BizonylatAlapja
        '
        Me.lbl_BizonylatAlapja.AutoSize = True
        Me.lbl_BizonylatAlapja.Location = New System.Drawing.Point(12, 16)
        Me.lbl_BizonylatAlapja.Name = "lbl_BizonylatAlapja"
        Me.lbl_BizonylatAlapja.TabIndex = 0
        Me.lbl_BizonylatAlapja.Text = "Sablon adatforrása:"
        '
        'cmb_BizonylatAlapja
        '
        Me.cmb_BizonylatAlapja.FormattingEnabled = True
        Me.cmb_BizonylatAlapja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatAlapja.Location = New System.Drawing.Point(130, 12)
        Me.cmb_BizonylatAlapja.Name = "cmb_BizonylatAlapja"
        Me.cmb_BizonylatAlapja.Size = New System.Drawing.Size(220, 21)
        Me.cmb_BizonylatAlapja.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_BizonylatAlapja, "Új sablon ennek az adatforrásnak a mezőivel készül; a lista erre szűr.")
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 44)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(776, 330)
        Me.Usr_datagridview1.TabIndex = 2
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.Location = New System.Drawing.Point(484, 386)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 52)
        Me.cmd_Felvitel.TabIndex = 3
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új dokumentum kitöltő sablon a kiválasztott adatforráshoz.")
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.Location = New System.Drawing.Point(588, 386)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 52)
        Me.cmd_Modositas.TabIndex = 4
        Me.cmd_Modositas.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "A kijelölt sablon szerkesztése.")
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.Location = New System.Drawing.Point(692, 386)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 52)
        Me.cmd_Torles.TabIndex = 5
        Me.cmd_Torles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt sablonok törlése.")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_DokumentumKitoltoSablonok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.lbl_BizonylatAlapja)
        Me.Controls.Add(Me.cmb_BizonylatAlapja)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Name = "frm_t_DokumentumKitoltoSablonok"
        Me.Text = "frm_t_DokumentumKitoltoSablonok"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_BizonylatAlapja As Label
    Friend WithEvents cmb_BizonylatAlapja As ComboBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents cmd_Felvitel As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
