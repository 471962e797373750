<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_DatumTolIg
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lbl_Tol = New System.Windows.Forms.Label()
        Me.lbl_Ig = New System.Windows.Forms.Label()
        Me.dtp_UsrTol = New System.Windows.Forms.DateTimePicker()
        Me.dtp_UsrIg = New System.Windows.Forms.DateTimePicker()
        Me.chk_NeLegyenDatumSzures = New System.Windows.Forms.CheckBox()
        Me.cmd_Idoszakok = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MaiNapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtóbbiEgyHónaposIdőszakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuálisÉvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtóbbiEgyÉvesIdőszakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NeLegyenDátumszűrésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Tol
        '
        Me.lbl_Tol.AutoSize = True
        Me.lbl_Tol.Location = New System.Drawing.Point(3, 6)
        Me.lbl_Tol.Name = "lbl_Tol"
        Me.lbl_Tol.Size = New System.Drawing.Size(27, 13)
        Me.lbl_Tol.TabIndex = 0
        Me.lbl_Tol.Text = "Tól:"
        '
        'lbl_Ig
        '
        Me.lbl_Ig.AutoSize = True
        Me.lbl_Ig.Location = New System.Drawing.Point(3, 31)
        Me.lbl_Ig.Name = "lbl_Ig"
        Me.lbl_Ig.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Ig.TabIndex = 2
        Me.lbl_Ig.Text = "Ig:"
        '
        'dtp_UsrTol
        '
        Me.dtp_UsrTol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp_UsrTol.CustomFormat = "yyyy.MM.dd"
        Me.dtp_UsrTol.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_UsrTol.Location = New System.Drawing.Point(36, 2)
        Me.dtp_UsrTol.Name = "dtp_UsrTol"
        Me.dtp_UsrTol.Size = New System.Drawing.Size(146, 20)
        Me.dtp_UsrTol.TabIndex = 1
        '
        'dtp_UsrIg
        '
        Me.dtp_UsrIg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp_UsrIg.CustomFormat = "yyyy.MM.dd"
        Me.dtp_UsrIg.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_UsrIg.Location = New System.Drawing.Point(36, 27)
        Me.dtp_UsrIg.Name = "dtp_UsrIg"
        Me.dtp_UsrIg.Size = New System.Drawing.Size(146, 20)
        Me.dtp_UsrIg.TabIndex = 3
        '
        'chk_NeLegyenDatumSzures
        '
        Me.chk_NeLegyenDatumSzures.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_NeLegyenDatumSzures.AutoSize = True
        Me.chk_NeLegyenDatumSzures.Location = New System.Drawing.Point(192, 5)
        Me.chk_NeLegyenDatumSzures.Name = "chk_NeLegyenDatumSzures"
        Me.chk_NeLegyenDatumSzures.Size = New System.Drawing.Size(15, 14)
        Me.chk_NeLegyenDatumSzures.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.chk_NeLegyenDatumSzures, "Ne legyen dátumszűrés.")
        Me.chk_NeLegyenDatumSzures.UseVisualStyleBackColor = True
        '
        'cmd_Idoszakok
        '
        Me.cmd_Idoszakok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Idoszakok.Location = New System.Drawing.Point(188, 25)
        Me.cmd_Idoszakok.Name = "cmd_Idoszakok"
        Me.cmd_Idoszakok.Size = New System.Drawing.Size(24, 23)
        Me.cmd_Idoszakok.TabIndex = 5
        Me.cmd_Idoszakok.TabStop = False
        Me.cmd_Idoszakok.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmd_Idoszakok, "Gyakori időszakok.")
        Me.cmd_Idoszakok.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaiNapToolStripMenuItem, Me.UtóbbiEgyHónaposIdőszakToolStripMenuItem, Me.AktuálisÉvToolStripMenuItem, Me.UtóbbiEgyÉvesIdőszakToolStripMenuItem, Me.ToolStripSeparator1, Me.NeLegyenDátumszűrésToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(221, 120)
        '
        'MaiNapToolStripMenuItem
        '
        Me.MaiNapToolStripMenuItem.Name = "MaiNapToolStripMenuItem"
        Me.MaiNapToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.MaiNapToolStripMenuItem.Text = "Mai nap"
        '
        'UtóbbiEgyHónaposIdőszakToolStripMenuItem
        '
        Me.UtóbbiEgyHónaposIdőszakToolStripMenuItem.Name = "UtóbbiEgyHónaposIdőszakToolStripMenuItem"
        Me.UtóbbiEgyHónaposIdőszakToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.UtóbbiEgyHónaposIdőszakToolStripMenuItem.Text = "Utóbbi egy hónapos időszak"
        '
        'AktuálisÉvToolStripMenuItem
        '
        Me.AktuálisÉvToolStripMenuItem.Name = "AktuálisÉvToolStripMenuItem"
        Me.AktuálisÉvToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AktuálisÉvToolStripMenuItem.Text = "Aktuális év"
        '
        'UtóbbiEgyÉvesIdőszakToolStripMenuItem
        '
        Me.UtóbbiEgyÉvesIdőszakToolStripMenuItem.Name = "UtóbbiEgyÉvesIdőszakToolStripMenuItem"
        Me.UtóbbiEgyÉvesIdőszakToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.UtóbbiEgyÉvesIdőszakToolStripMenuItem.Text = "Utóbbi egy éves időszak"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(217, 6)
        '
        'NeLegyenDátumszűrésToolStripMenuItem
        '
        Me.NeLegyenDátumszűrésToolStripMenuItem.Name = "NeLegyenDátumszűrésToolStripMenuItem"
        Me.NeLegyenDátumszűrésToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.NeLegyenDátumszűrésToolStripMenuItem.Text = "Ne legyen dátumszűrés"
        '
        'usr_DatumTolIg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.cmd_Idoszakok)
        Me.Controls.Add(Me.chk_NeLegyenDatumSzures)
        Me.Controls.Add(Me.dtp_UsrIg)
        Me.Controls.Add(Me.dtp_UsrTol)
        Me.Controls.Add(Me.lbl_Ig)
        Me.Controls.Add(Me.lbl_Tol)
        Me.Name = "usr_DatumTolIg"
        Me.Size = New System.Drawing.Size(216, 52)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Tol As Label
    Friend WithEvents lbl_Ig As Label
    Friend WithEvents dtp_UsrTol As DateTimePicker
    Friend WithEvents dtp_UsrIg As DateTimePicker
    Friend WithEvents chk_NeLegyenDatumSzures As CheckBox
    Friend WithEvents cmd_Idoszakok As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents MaiNapToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UtóbbiEgyHónaposIdőszakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AktuálisÉvToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UtóbbiEgyÉvesIdőszakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents NeLegyenDátumszűrésToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
End Class
