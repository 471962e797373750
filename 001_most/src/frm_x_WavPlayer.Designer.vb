<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_WavPlayer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_WavPlayer))
        Me.cmd_Play = New System.Windows.Forms.Button()
        Me.cmd_Stop = New System.Windows.Forms.Button()
        Me.cmd_SaveAs = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Play
        '
        Me.cmd_Play.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Play.Image = CType(resources.GetObject("cmd_Play.Image"), System.Drawing.Image)
        Me.cmd_Play.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Play.Location = New System.Drawing.Point(280, 17)
        Me.cmd_Play.Name = "cmd_Play"
        Me.cmd_Play.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Play.Size = New System.Drawing.Size(128, 71)
        Me.cmd_Play.TabIndex = 0
        Me.cmd_Play.Text = "Lejátszás"
        Me.cmd_Play.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Play, "Hangfájl hallgatása az elejétől.")
        Me.cmd_Play.UseVisualStyleBackColor = True
        '
        'cmd_Stop
        '
        Me.cmd_Stop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Stop.Image = CType(resources.GetObject("cmd_Stop.Image"), System.Drawing.Image)
        Me.cmd_Stop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Stop.Location = New System.Drawing.Point(414, 17)
        Me.cmd_Stop.Name = "cmd_Stop"
        Me.cmd_Stop.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Stop.Size = New System.Drawing.Size(128, 71)
        Me.cmd_Stop.TabIndex = 1
        Me.cmd_Stop.Text = "Megállít"
        Me.cmd_Stop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Stop, "Hallgatás befejezése.")
        Me.cmd_Stop.UseVisualStyleBackColor = True
        '
        'cmd_SaveAs
        '
        Me.cmd_SaveAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_SaveAs.Image = CType(resources.GetObject("cmd_SaveAs.Image"), System.Drawing.Image)
        Me.cmd_SaveAs.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_SaveAs.Location = New System.Drawing.Point(146, 17)
        Me.cmd_SaveAs.Name = "cmd_SaveAs"
        Me.cmd_SaveAs.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_SaveAs.Size = New System.Drawing.Size(128, 71)
        Me.cmd_SaveAs.TabIndex = 2
        Me.cmd_SaveAs.Text = "Mentés"
        Me.cmd_SaveAs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_SaveAs, "hangfelvétel mentése fájlba.")
        Me.cmd_SaveAs.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 71)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'frm_x_WavPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 103)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmd_SaveAs)
        Me.Controls.Add(Me.cmd_Stop)
        Me.Controls.Add(Me.cmd_Play)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_WavPlayer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wav fájl lejátszó"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmd_Play As Button
    Friend WithEvents cmd_Stop As Button
    Friend WithEvents cmd_SaveAs As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ToolTip1 As ToolTip
End Class
