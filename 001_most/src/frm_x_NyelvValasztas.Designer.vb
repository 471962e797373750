<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_NyelvValasztas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_NyelvValasztas))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pct_Nyelv = New System.Windows.Forms.PictureBox()
        Me.cmb_Nyelv = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pct_SzotarMuveletek = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SzótárImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Nyelv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_SzotarMuveletek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(414, 118)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.pct_Nyelv)
        Me.TabPage1.Controls.Add(Me.cmb_Nyelv)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(406, 92)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(336, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 37)
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'pct_Nyelv
        '
        Me.pct_Nyelv.Location = New System.Drawing.Point(262, 45)
        Me.pct_Nyelv.Name = "pct_Nyelv"
        Me.pct_Nyelv.Size = New System.Drawing.Size(22, 11)
        Me.pct_Nyelv.TabIndex = 30
        Me.pct_Nyelv.TabStop = False
        '
        'cmb_Nyelv
        '
        Me.cmb_Nyelv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Nyelv.FormattingEnabled = True
        Me.cmb_Nyelv.Items.AddRange(New Object() {"Magyar", "English"})
        Me.cmb_Nyelv.Location = New System.Drawing.Point(24, 40)
        Me.cmb_Nyelv.Name = "cmb_Nyelv"
        Me.cmb_Nyelv.Size = New System.Drawing.Size(224, 21)
        Me.cmb_Nyelv.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_Nyelv, "Válasszon nyelvet.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nyelv / Languages:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(166, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(302, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(166, 150)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak eldobása nyelvválasztás nélkül.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(302, 150)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 27
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Kiválasztott nyelv beállítása, újraindítás.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "22px-Flag_of_Hungary.svg.png")
        Me.ImageList1.Images.SetKeyName(1, "22px-Flag_of_the_United_Kingdom.svg.png")
        '
        'tmr_Load
        '
        '
        'pct_SzotarMuveletek
        '
        Me.pct_SzotarMuveletek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_SzotarMuveletek.Image = CType(resources.GetObject("pct_SzotarMuveletek.Image"), System.Drawing.Image)
        Me.pct_SzotarMuveletek.Location = New System.Drawing.Point(8, 184)
        Me.pct_SzotarMuveletek.Name = "pct_SzotarMuveletek"
        Me.pct_SzotarMuveletek.Padding = New System.Windows.Forms.Padding(5)
        Me.pct_SzotarMuveletek.Size = New System.Drawing.Size(28, 28)
        Me.pct_SzotarMuveletek.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_SzotarMuveletek.TabIndex = 30
        Me.pct_SzotarMuveletek.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_SzotarMuveletek, "CSAK FEJLESZTÉSBEN LÁTHATÓ EZ A GOMB")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SzótárImportToolStripMenuItem, Me.SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(269, 48)
        Me.ContextMenuStrip1.Text = "Csak fejlesztésben látható menü"
        '
        'SzótárImportToolStripMenuItem
        '
        Me.SzótárImportToolStripMenuItem.Name = "SzótárImportToolStripMenuItem"
        Me.SzótárImportToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.SzótárImportToolStripMenuItem.Text = "Szótár import"
        '
        'SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem
        '
        Me.SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem.Name = "SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem"
        Me.SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem.Text = "Szótár fájlt tartalmazó mappa nyitása"
        '
        'frm_x_NyelvValasztas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(441, 222)
        Me.Controls.Add(Me.pct_SzotarMuveletek)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_NyelvValasztas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Felhasználói felület nyelve"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Nyelv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_SzotarMuveletek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Nyelv As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents pct_Nyelv As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pct_SzotarMuveletek As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SzótárImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem As ToolStripMenuItem
End Class
