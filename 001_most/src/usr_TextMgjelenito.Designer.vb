<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_TextMgjelenito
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_Sor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Oszlop = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Kijelolve = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Keresés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(754, 403)
        Me.TextBox1.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_Sor, Me.tsl_Oszlop, Me.tsl_Kijelolve, Me.ToolStripStatusLabel1, Me.tsl_Keresés})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 403)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(754, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsl_Sor
        '
        Me.tsl_Sor.AutoSize = False
        Me.tsl_Sor.Name = "tsl_Sor"
        Me.tsl_Sor.Size = New System.Drawing.Size(119, 17)
        Me.tsl_Sor.Text = "Sor=0"
        Me.tsl_Sor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsl_Oszlop
        '
        Me.tsl_Oszlop.AutoSize = False
        Me.tsl_Oszlop.Name = "tsl_Oszlop"
        Me.tsl_Oszlop.Size = New System.Drawing.Size(119, 17)
        Me.tsl_Oszlop.Text = "Oszlop=0"
        Me.tsl_Oszlop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsl_Kijelolve
        '
        Me.tsl_Kijelolve.AutoSize = False
        Me.tsl_Kijelolve.Name = "tsl_Kijelolve"
        Me.tsl_Kijelolve.Size = New System.Drawing.Size(119, 17)
        Me.tsl_Kijelolve.Text = "Kijelölve=0"
        Me.tsl_Kijelolve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.IsLink = True
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 17)
        Me.ToolStripStatusLabel1.Text = "Megtekintés"
        Me.ToolStripStatusLabel1.ToolTipText = "Megnyitás külső szoftverrel."
        '
        'tsl_Keresés
        '
        Me.tsl_Keresés.IsLink = True
        Me.tsl_Keresés.Name = "tsl_Keresés"
        Me.tsl_Keresés.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.tsl_Keresés.Size = New System.Drawing.Size(66, 17)
        Me.tsl_Keresés.Text = "Keresés"
        Me.tsl_Keresés.ToolTipText = "Szöveg előfordulás keresése aktuális pozíciótól a szöveg vége felé."
        '
        'usr_TextMgjelenito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "usr_TextMgjelenito"
        Me.Size = New System.Drawing.Size(754, 425)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsl_Sor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsl_Oszlop As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsl_Kijelolve As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsl_Keresés As System.Windows.Forms.ToolStripStatusLabel

End Class
