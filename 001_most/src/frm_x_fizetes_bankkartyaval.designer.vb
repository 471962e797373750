<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_fizetes_bankkartyaval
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_fizetes_bankkartyaval))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pct_MyPos = New System.Windows.Forms.PictureBox()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.txt_Osszeg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_TranzakcioAzonosito = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_Statusz = New System.Windows.Forms.GroupBox()
        Me.txt_Log = New System.Windows.Forms.TextBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_Statusz = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pct_MyPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Statusz.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.pct_MyPos)
        Me.GroupBox1.Controls.Add(Me.txt_Penznem)
        Me.GroupBox1.Controls.Add(Me.txt_Osszeg)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_TranzakcioAzonosito)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(870, 144)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fizetendő adatok"
        '
        'pct_MyPos
        '
        Me.pct_MyPos.BackColor = System.Drawing.Color.White
        Me.pct_MyPos.Image = CType(resources.GetObject("pct_MyPos.Image"), System.Drawing.Image)
        Me.pct_MyPos.Location = New System.Drawing.Point(728, 24)
        Me.pct_MyPos.Name = "pct_MyPos"
        Me.pct_MyPos.Size = New System.Drawing.Size(128, 104)
        Me.pct_MyPos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct_MyPos.TabIndex = 5
        Me.pct_MyPos.TabStop = False
        '
        'txt_Penznem
        '
        Me.txt_Penznem.Location = New System.Drawing.Point(376, 96)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Size = New System.Drawing.Size(64, 20)
        Me.txt_Penznem.TabIndex = 4
        '
        'txt_Osszeg
        '
        Me.txt_Osszeg.Location = New System.Drawing.Point(24, 96)
        Me.txt_Osszeg.Name = "txt_Osszeg"
        Me.txt_Osszeg.ReadOnly = True
        Me.txt_Osszeg.Size = New System.Drawing.Size(336, 20)
        Me.txt_Osszeg.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fizetendő összeg:"
        '
        'txt_TranzakcioAzonosito
        '
        Me.txt_TranzakcioAzonosito.Location = New System.Drawing.Point(24, 48)
        Me.txt_TranzakcioAzonosito.Name = "txt_TranzakcioAzonosito"
        Me.txt_TranzakcioAzonosito.ReadOnly = True
        Me.txt_TranzakcioAzonosito.Size = New System.Drawing.Size(336, 20)
        Me.txt_TranzakcioAzonosito.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tranzakció azonosító:"
        '
        'grp_Statusz
        '
        Me.grp_Statusz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Statusz.Controls.Add(Me.txt_Log)
        Me.grp_Statusz.Location = New System.Drawing.Point(8, 160)
        Me.grp_Statusz.Name = "grp_Statusz"
        Me.grp_Statusz.Size = New System.Drawing.Size(870, 232)
        Me.grp_Statusz.TabIndex = 1
        Me.grp_Statusz.TabStop = False
        Me.grp_Statusz.Text = "Folyamat"
        '
        'txt_Log
        '
        Me.txt_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Log.Location = New System.Drawing.Point(3, 16)
        Me.txt_Log.Multiline = True
        Me.txt_Log.Name = "txt_Log"
        Me.txt_Log.ReadOnly = True
        Me.txt_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Log.Size = New System.Drawing.Size(864, 213)
        Me.txt_Log.TabIndex = 0
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 408)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(176, 64)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_Statusz})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 491)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(886, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsl_Statusz
        '
        Me.tsl_Statusz.Name = "tsl_Statusz"
        Me.tsl_Statusz.Size = New System.Drawing.Size(871, 17)
        Me.tsl_Statusz.Spring = True
        Me.tsl_Statusz.Text = "..."
        '
        'frm_x_fizetes_bankkartyaval
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 513)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.grp_Statusz)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_x_fizetes_bankkartyaval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_x_fizetes_bankkartyaval"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pct_MyPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Statusz.ResumeLayout(False)
        Me.grp_Statusz.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_Penznem As TextBox
    Friend WithEvents txt_Osszeg As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_TranzakcioAzonosito As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents grp_Statusz As GroupBox
    Friend WithEvents txt_Log As TextBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents pct_MyPos As PictureBox
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tsl_Statusz As ToolStripStatusLabel
End Class
