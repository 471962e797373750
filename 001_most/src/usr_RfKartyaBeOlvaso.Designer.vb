<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_RfKartyaBeOlvaso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_RfKartyaBeOlvaso))
        Me.txt_AzonositoKod = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmr_Mero = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pct_FelhasznaloKivalaszto = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_FelhasznaloKivalaszto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_AzonositoKod
        '
        Me.txt_AzonositoKod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AzonositoKod.Location = New System.Drawing.Point(0, 0)
        Me.txt_AzonositoKod.MaxLength = 10
        Me.txt_AzonositoKod.Name = "txt_AzonositoKod"
        Me.txt_AzonositoKod.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_AzonositoKod.ShortcutsEnabled = False
        Me.txt_AzonositoKod.Size = New System.Drawing.Size(304, 20)
        Me.txt_AzonositoKod.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txt_AzonositoKod, "Felhasználó azonosítása kártyaolvasóval.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(304, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'tmr_Mero
        '
        Me.tmr_Mero.Interval = 250
        '
        'pct_FelhasznaloKivalaszto
        '
        Me.pct_FelhasznaloKivalaszto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pct_FelhasznaloKivalaszto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct_FelhasznaloKivalaszto.Image = CType(resources.GetObject("pct_FelhasznaloKivalaszto.Image"), System.Drawing.Image)
        Me.pct_FelhasznaloKivalaszto.Location = New System.Drawing.Point(324, 0)
        Me.pct_FelhasznaloKivalaszto.Name = "pct_FelhasznaloKivalaszto"
        Me.pct_FelhasznaloKivalaszto.Size = New System.Drawing.Size(20, 20)
        Me.pct_FelhasznaloKivalaszto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pct_FelhasznaloKivalaszto.TabIndex = 2
        Me.pct_FelhasznaloKivalaszto.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_FelhasznaloKivalaszto, "Felhasználó kiválasztása listából.")
        '
        'usr_RfKartyaBeOlvaso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pct_FelhasznaloKivalaszto)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_AzonositoKod)
        Me.Name = "usr_RfKartyaBeOlvaso"
        Me.Size = New System.Drawing.Size(345, 25)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_FelhasznaloKivalaszto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_AzonositoKod As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents tmr_Mero As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pct_FelhasznaloKivalaszto As PictureBox
End Class
