<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Bizonylat = New System.Windows.Forms.Label()
        Me.lbl_Ugyfel = New System.Windows.Forms.Label()
        Me.lbl_Ertek = New System.Windows.Forms.Label()
        Me.lbl_Nav = New System.Windows.Forms.Label()
        Me.pct_DokumentumFeligIktatva = New System.Windows.Forms.PictureBox()
        Me.cmd_Masolat = New System.Windows.Forms.Button()
        Me.cmd_Elonezet = New System.Windows.Forms.Button()
        Me.cmd_Bezar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.pct_DokumentumFeligIktatva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Bizonylat)
        Me.GroupBox1.Controls.Add(Me.lbl_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.lbl_Ertek)
        Me.GroupBox1.Controls.Add(Me.lbl_Nav)
        Me.GroupBox1.Controls.Add(Me.pct_DokumentumFeligIktatva)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rögzített bizonylat"
        Me.lbl_Bizonylat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Bizonylat.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Bizonylat.Name = "lbl_Bizonylat"
        Me.lbl_Bizonylat.Size = New System.Drawing.Size(440, 20)
        Me.lbl_Ugyfel.Location = New System.Drawing.Point(16, 48)
        Me.lbl_Ugyfel.Name = "lbl_Ugyfel"
        Me.lbl_Ugyfel.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Ertek.Location = New System.Drawing.Point(16, 68)
        Me.lbl_Ertek.Name = "lbl_Ertek"
        Me.lbl_Ertek.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Nav.Location = New System.Drawing.Point(16, 88)
        Me.lbl_Nav.Name = "lbl_Nav"
        Me.lbl_Nav.Size = New System.Drawing.Size(440, 16)
        Me.pct_DokumentumFeligIktatva.BackColor = System.Drawing.Color.LightGreen
        Me.pct_DokumentumFeligIktatva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct_DokumentumFeligIktatva.Location = New System.Drawing.Point(472, 24)
        Me.pct_DokumentumFeligIktatva.Name = "pct_DokumentumFeligIktatva"
        Me.pct_DokumentumFeligIktatva.Size = New System.Drawing.Size(32, 32)
        Me.pct_DokumentumFeligIktatva.TabStop = False
        Me.pct_DokumentumFeligIktatva.Visible = False
        Me.ToolTip1.SetToolTip(Me.pct_DokumentumFeligIktatva, "Dokumentum iktatása: a csatolt dokumentumok iktatása elő van készítve, kattintásra befejezhető.")
        '
        Me.cmd_Masolat.Location = New System.Drawing.Point(16, 156)
        Me.cmd_Masolat.Name = "cmd_Masolat"
        Me.cmd_Masolat.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Masolat.TabIndex = 1
        Me.cmd_Masolat.Text = "Másolat nyomtatása"
        Me.cmd_Masolat.UseVisualStyleBackColor = True
        Me.cmd_Elonezet.Location = New System.Drawing.Point(152, 156)
        Me.cmd_Elonezet.Name = "cmd_Elonezet"
        Me.cmd_Elonezet.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Elonezet.TabIndex = 2
        Me.cmd_Elonezet.Text = "Nyomtatási kép"
        Me.cmd_Elonezet.UseVisualStyleBackColor = True
        Me.cmd_Bezar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Bezar.Location = New System.Drawing.Point(407, 156)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Bezar.TabIndex = 0
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        '
        Me.AcceptButton = Me.cmd_Bezar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Bezar
        Me.ClientSize = New System.Drawing.Size(552, 216)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Masolat)
        Me.Controls.Add(Me.cmd_Elonezet)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Name = "frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz"
        Me.Text = "Bizonylat nyomtatása / továbbítása kész."
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pct_DokumentumFeligIktatva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Bizonylat As System.Windows.Forms.Label
    Friend WithEvents lbl_Ugyfel As System.Windows.Forms.Label
    Friend WithEvents lbl_Ertek As System.Windows.Forms.Label
    Friend WithEvents lbl_Nav As System.Windows.Forms.Label
    Friend WithEvents pct_DokumentumFeligIktatva As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_Masolat As System.Windows.Forms.Button
    Friend WithEvents cmd_Elonezet As System.Windows.Forms.Button
    Friend WithEvents cmd_Bezar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
