<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_MostAsztal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_MostAsztal))
        Me.pnl_DemoInfo = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnk_Hatterkep = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pct_Logo = New System.Windows.Forms.PictureBox()
        Me.lnk_LogoCsere = New System.Windows.Forms.LinkLabel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnl_DemoInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_DemoInfo
        '
        Me.pnl_DemoInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_DemoInfo.BackColor = System.Drawing.Color.White
        Me.pnl_DemoInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_DemoInfo.Controls.Add(Me.WebBrowser1)
        Me.pnl_DemoInfo.Controls.Add(Me.PictureBox1)
        Me.pnl_DemoInfo.ForeColor = System.Drawing.Color.Black
        Me.pnl_DemoInfo.Location = New System.Drawing.Point(242, 315)
        Me.pnl_DemoInfo.Name = "pnl_DemoInfo"
        Me.pnl_DemoInfo.Size = New System.Drawing.Size(536, 112)
        Me.pnl_DemoInfo.TabIndex = 10
        Me.pnl_DemoInfo.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Right
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(64, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(468, 108)
        Me.WebBrowser1.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'lnk_Hatterkep
        '
        Me.lnk_Hatterkep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Hatterkep.AutoSize = True
        Me.lnk_Hatterkep.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Hatterkep.Location = New System.Drawing.Point(8, 411)
        Me.lnk_Hatterkep.Name = "lnk_Hatterkep"
        Me.lnk_Hatterkep.Size = New System.Drawing.Size(54, 13)
        Me.lnk_Hatterkep.TabIndex = 11
        Me.lnk_Hatterkep.TabStop = True
        Me.lnk_Hatterkep.Text = "Háttérkép"
        Me.ToolTip1.SetToolTip(Me.lnk_Hatterkep, "Háttérkép kiválasztása a MOST szoftverhez.")
        '
        'pct_Logo
        '
        Me.pct_Logo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pct_Logo.BackColor = System.Drawing.Color.Transparent
        Me.pct_Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct_Logo.Image = CType(resources.GetObject("pct_Logo.Image"), System.Drawing.Image)
        Me.pct_Logo.Location = New System.Drawing.Point(639, 32)
        Me.pct_Logo.Name = "pct_Logo"
        Me.pct_Logo.Size = New System.Drawing.Size(141, 36)
        Me.pct_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_Logo.TabIndex = 12
        Me.pct_Logo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Logo, "A logó megváltoztatásához kattintson ide.")
        '
        'lnk_LogoCsere
        '
        Me.lnk_LogoCsere.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_LogoCsere.BackColor = System.Drawing.Color.Transparent
        Me.lnk_LogoCsere.Location = New System.Drawing.Point(719, 8)
        Me.lnk_LogoCsere.Name = "lnk_LogoCsere"
        Me.lnk_LogoCsere.Size = New System.Drawing.Size(60, 13)
        Me.lnk_LogoCsere.TabIndex = 13
        Me.lnk_LogoCsere.TabStop = True
        Me.lnk_LogoCsere.Text = "Logó csere"
        Me.lnk_LogoCsere.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lnk_LogoCsere, "A logó mrgváltoztatásához kattintson ide.")
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_x_MostAsztal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(792, 439)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnk_LogoCsere)
        Me.Controls.Add(Me.pct_Logo)
        Me.Controls.Add(Me.lnk_Hatterkep)
        Me.Controls.Add(Me.pnl_DemoInfo)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_MostAsztal"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "MOST Asztal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnl_DemoInfo.ResumeLayout(False)
        Me.pnl_DemoInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_DemoInfo As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents lnk_Hatterkep As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pct_Logo As PictureBox
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents lnk_LogoCsere As LinkLabel
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
