<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_VisszajaroKiszamolasKeszpenzEseten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_VisszajaroKiszamolasKeszpenzEseten))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_FizetendoOsszeg = New System.Windows.Forms.Label()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nud_AtvettOsszeg = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl_VisszaJaroOsszeg = New System.Windows.Forms.Label()
        Me.cmd_Bezar = New System.Windows.Forms.Button()
        Me.Usr_NumerikusBillentyuzet1 = New usr_NumerikusBillentyuzet()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud_AtvettOsszeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_FizetendoOsszeg)
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fizetendő összeg"
        '
        'lbl_FizetendoOsszeg
        '
        Me.lbl_FizetendoOsszeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_FizetendoOsszeg.Font = New System.Drawing.Font("Consolas", 48.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_FizetendoOsszeg.Location = New System.Drawing.Point(168, 16)
        Me.lbl_FizetendoOsszeg.Name = "lbl_FizetendoOsszeg"
        Me.lbl_FizetendoOsszeg.Size = New System.Drawing.Size(389, 117)
        Me.lbl_FizetendoOsszeg.TabIndex = 0
        Me.lbl_FizetendoOsszeg.Text = "0"
        Me.lbl_FizetendoOsszeg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_Penznem.Font = New System.Drawing.Font("Consolas", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Penznem.Location = New System.Drawing.Point(3, 16)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(165, 117)
        Me.lbl_Penznem.TabIndex = 1
        Me.lbl_Penznem.Text = "HUF"
        Me.lbl_Penznem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nud_AtvettOsszeg)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 112)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Átvett összeg"
        '
        'nud_AtvettOsszeg
        '
        Me.nud_AtvettOsszeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nud_AtvettOsszeg.Font = New System.Drawing.Font("Consolas", 48.0!)
        Me.nud_AtvettOsszeg.Location = New System.Drawing.Point(3, 16)
        Me.nud_AtvettOsszeg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_AtvettOsszeg.Name = "nud_AtvettOsszeg"
        Me.nud_AtvettOsszeg.Size = New System.Drawing.Size(554, 82)
        Me.nud_AtvettOsszeg.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_VisszaJaroOsszeg)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(560, 112)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Visszajáró"
        '
        'lbl_VisszaJaroOsszeg
        '
        Me.lbl_VisszaJaroOsszeg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_VisszaJaroOsszeg.Font = New System.Drawing.Font("Consolas", 48.0!)
        Me.lbl_VisszaJaroOsszeg.Location = New System.Drawing.Point(3, 16)
        Me.lbl_VisszaJaroOsszeg.Name = "lbl_VisszaJaroOsszeg"
        Me.lbl_VisszaJaroOsszeg.Size = New System.Drawing.Size(554, 93)
        Me.lbl_VisszaJaroOsszeg.TabIndex = 0
        Me.lbl_VisszaJaroOsszeg.Text = "0"
        Me.lbl_VisszaJaroOsszeg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_Bezar
        '
        Me.cmd_Bezar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Bezar.Image = CType(resources.GetObject("cmd_Bezar.Image"), System.Drawing.Image)
        Me.cmd_Bezar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Bezar.Location = New System.Drawing.Point(8, 412)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Bezar.Size = New System.Drawing.Size(136, 74)
        Me.cmd_Bezar.TabIndex = 3
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        '
        'Usr_NumerikusBillentyuzet1
        '
        Me.Usr_NumerikusBillentyuzet1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_NumerikusBillentyuzet1.Location = New System.Drawing.Point(576, 16)
        Me.Usr_NumerikusBillentyuzet1.Name = "Usr_NumerikusBillentyuzet1"
        Me.Usr_NumerikusBillentyuzet1.Size = New System.Drawing.Size(280, 368)
        Me.Usr_NumerikusBillentyuzet1.TabIndex = 4
        Me.Usr_NumerikusBillentyuzet1.TizedesekHasznalata = True
        '
        'frm_x_VisszajaroKiszamolasKeszpenzEseten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Bezar
        Me.ClientSize = New System.Drawing.Size(878, 493)
        Me.Controls.Add(Me.Usr_NumerikusBillentyuzet1)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_x_VisszajaroKiszamolasKeszpenzEseten"
        Me.Text = "frm_x_VisszajaroKiszamolasKeszpenzEseten"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nud_AtvettOsszeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lbl_FizetendoOsszeg As Label
    Friend WithEvents lbl_Penznem As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents lbl_VisszaJaroOsszeg As Label
    Friend WithEvents cmd_Bezar As Button
    Friend WithEvents Usr_NumerikusBillentyuzet1 As usr_NumerikusBillentyuzet
    Friend WithEvents nud_AtvettOsszeg As NumericUpDown
End Class
