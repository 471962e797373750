<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EmlekeztetokAttekintese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EmlekeztetokAttekintese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnk_Szerkeszt = New System.Windows.Forms.LinkLabel()
        Me.lbl_Ceg = New System.Windows.Forms.Label()
        Me.cmb_Ceg = New System.Windows.Forms.ComboBox()
        Me.lnk_Torol = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Kereses = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmd_Rogzit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lnk_Szerkeszt)
        Me.GroupBox1.Controls.Add(Me.lbl_Ceg)
        Me.GroupBox1.Controls.Add(Me.cmb_Ceg)
        Me.GroupBox1.Controls.Add(Me.lnk_Torol)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_Kereses)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 392)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Összes megtekintése"
        '
        'lnk_Szerkeszt
        '
        Me.lnk_Szerkeszt.AutoSize = True
        Me.lnk_Szerkeszt.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Szerkeszt.Location = New System.Drawing.Point(48, 368)
        Me.lnk_Szerkeszt.Name = "lnk_Szerkeszt"
        Me.lnk_Szerkeszt.Size = New System.Drawing.Size(53, 13)
        Me.lnk_Szerkeszt.TabIndex = 9
        Me.lnk_Szerkeszt.TabStop = True
        Me.lnk_Szerkeszt.Text = "Szerkeszt"
        Me.ToolTip1.SetToolTip(Me.lnk_Szerkeszt, "Emlékeztető módosítása ablakban.")
        '
        'lbl_Ceg
        '
        Me.lbl_Ceg.AutoSize = True
        Me.lbl_Ceg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ceg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Ceg.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Ceg.Name = "lbl_Ceg"
        Me.lbl_Ceg.Size = New System.Drawing.Size(33, 13)
        Me.lbl_Ceg.TabIndex = 7
        Me.lbl_Ceg.Text = "Cég:"
        '
        'cmb_Ceg
        '
        Me.cmb_Ceg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ceg.FormattingEnabled = True
        Me.cmb_Ceg.Location = New System.Drawing.Point(16, 40)
        Me.cmb_Ceg.Name = "cmb_Ceg"
        Me.cmb_Ceg.Size = New System.Drawing.Size(360, 21)
        Me.cmb_Ceg.Sorted = True
        Me.cmb_Ceg.TabIndex = 6
        '
        'lnk_Torol
        '
        Me.lnk_Torol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Torol.AutoSize = True
        Me.lnk_Torol.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Torol.Location = New System.Drawing.Point(16, 368)
        Me.lnk_Torol.Name = "lnk_Torol"
        Me.lnk_Torol.Size = New System.Drawing.Size(31, 13)
        Me.lnk_Torol.TabIndex = 4
        Me.lnk_Torol.TabStop = True
        Me.lnk_Torol.Text = "Töröl"
        Me.ToolTip1.SetToolTip(Me.lnk_Torol, "Aktuális vagy kijelölt sorok törlése.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Keresés:"
        '
        'txt_Kereses
        '
        Me.txt_Kereses.Location = New System.Drawing.Point(16, 88)
        Me.txt_Kereses.Name = "txt_Kereses"
        Me.txt_Kereses.Size = New System.Drawing.Size(320, 20)
        Me.txt_Kereses.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Kereses, "Keresés az emlékeztetők szövegében.")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(16, 120)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(360, 240)
        Me.DataGridView1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.hatter_vilagos
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(343, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'cmd_Rogzit
        '
        Me.cmd_Rogzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rogzit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Rogzit.Image = CType(resources.GetObject("cmd_Rogzit.Image"), System.Drawing.Image)
        Me.cmd_Rogzit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rogzit.Location = New System.Drawing.Point(288, 423)
        Me.cmd_Rogzit.Name = "cmd_Rogzit"
        Me.cmd_Rogzit.Size = New System.Drawing.Size(120, 48)
        Me.cmd_Rogzit.TabIndex = 2
        Me.cmd_Rogzit.Text = "Bezár"
        Me.ToolTip1.SetToolTip(Me.cmd_Rogzit, "Ablak bezárása.")
        Me.cmd_Rogzit.UseVisualStyleBackColor = True
        '
        'frm_EmlekeztetokAttekintese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Rogzit
        Me.ClientSize = New System.Drawing.Size(424, 486)
        Me.Controls.Add(Me.cmd_Rogzit)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_EmlekeztetokAttekintese"
        Me.ShowInTaskbar = False
        Me.Text = "frm_EmlekeztetokAttekintese"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lnk_Torol As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_Kereses As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Rogzit As System.Windows.Forms.Button
    Friend WithEvents lbl_Ceg As System.Windows.Forms.Label
    Friend WithEvents cmb_Ceg As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lnk_Szerkeszt As System.Windows.Forms.LinkLabel
End Class
