''' <summary>Betöltés alatt mutassuk ezt.</summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_LoadEmlekezteto
    Inherits System.Windows.Forms.Form

    'Windows Form Designer által szükséges
    Private components As System.ComponentModel.IContainer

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

    'MEGJEGYZÉS: az alábbi eljárás a Windows Form Designer számára szükséges
    'Bárhogyan módosítható csupán a Windows Form Designer segítségével.  
    'Ne módosítsa a kód szerkesztő segítségével.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LoadEmlekezteto))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_WaitPercenkent = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ÚjEmlékeztetőÍrásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖsszesMegtekintéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SzünetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SúgóToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KilépésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "ZaldaVik MOST - Emlékeztető"
        Me.NotifyIcon1.Visible = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'ÚjEmlékeztetőÍrásaToolStripMenuItem
        '
        Me.ÚjEmlékeztetőÍrásaToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ÚjEmlékeztetőÍrásaToolStripMenuItem.Name = "ÚjEmlékeztetőÍrásaToolStripMenuItem"
        Me.ÚjEmlékeztetőÍrásaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ÚjEmlékeztetőÍrásaToolStripMenuItem.Text = "Új emlékeztető írása"
        '
        'ÖsszesMegtekintéseToolStripMenuItem
        '
        Me.ÖsszesMegtekintéseToolStripMenuItem.Name = "ÖsszesMegtekintéseToolStripMenuItem"
        Me.ÖsszesMegtekintéseToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ÖsszesMegtekintéseToolStripMenuItem.Text = "Összes megtekintése"
        '
        'SzünetToolStripMenuItem
        '
        Me.SzünetToolStripMenuItem.CheckOnClick = True
        Me.SzünetToolStripMenuItem.Name = "SzünetToolStripMenuItem"
        Me.SzünetToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SzünetToolStripMenuItem.Text = "Szünet"
        '
        'SúgóToolStripMenuItem
        '
        Me.SúgóToolStripMenuItem.Name = "SúgóToolStripMenuItem"
        Me.SúgóToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SúgóToolStripMenuItem.Text = "Súgó"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(186, 6)
        '
        'KilépésToolStripMenuItem
        '
        Me.KilépésToolStripMenuItem.Name = "KilépésToolStripMenuItem"
        Me.KilépésToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.KilépésToolStripMenuItem.Text = "Kilépés"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.AllowMerge = False
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÚjEmlékeztetőÍrásaToolStripMenuItem, Me.ÖsszesMegtekintéseToolStripMenuItem, Me.SzünetToolStripMenuItem, Me.SúgóToolStripMenuItem, Me.ToolStripMenuItem1, Me.KilépésToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(190, 120)
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(64, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 48)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ZaldaVik MOST Emlékeztető betöltés folyamatban..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseWaitCursor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.UseWaitCursor = True
        '
        'frm_LoadEmlekezteto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 67)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LoadEmlekezteto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MOST emlékeztető"
        Me.UseWaitCursor = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents tmr_WaitPercenkent As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ÚjEmlékeztetőÍrásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖsszesMegtekintéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SzünetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SúgóToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KilépésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
