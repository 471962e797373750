<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_RichTextBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_RichTextBox))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RichTextBox1 = New most.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.cmd_SablonKivalaszto = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_Bold = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Dolt = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Alahuzott = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_Balra = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Kozepre = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Jobbra = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmd_Font = New System.Windows.Forms.ToolStripButton()
        Me.cmd_Szin = New System.Windows.Forms.ToolStripButton()
        Me.cmd_SzimbolumBeszurasa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 24)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(672, 360)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = ""
        '
        'cmd_SablonKivalaszto
        '
        Me.cmd_SablonKivalaszto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_SablonKivalaszto.Image = CType(resources.GetObject("cmd_SablonKivalaszto.Image"), System.Drawing.Image)
        Me.cmd_SablonKivalaszto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_SablonKivalaszto.Name = "cmd_SablonKivalaszto"
        Me.cmd_SablonKivalaszto.Size = New System.Drawing.Size(29, 22)
        Me.cmd_SablonKivalaszto.Text = "Bizonylatzáró sablon kiválasztása."
        Me.cmd_SablonKivalaszto.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmd_Bold
        '
        Me.cmd_Bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Bold.Image = CType(resources.GetObject("cmd_Bold.Image"), System.Drawing.Image)
        Me.cmd_Bold.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Bold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Bold.Name = "cmd_Bold"
        Me.cmd_Bold.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Bold.Text = "ToolStripButton1"
        Me.cmd_Bold.ToolTipText = "Kövér."
        '
        'cmd_Dolt
        '
        Me.cmd_Dolt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Dolt.Image = CType(resources.GetObject("cmd_Dolt.Image"), System.Drawing.Image)
        Me.cmd_Dolt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Dolt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Dolt.Name = "cmd_Dolt"
        Me.cmd_Dolt.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Dolt.Text = "ToolStripButton1"
        Me.cmd_Dolt.ToolTipText = "Dőlt."
        '
        'cmd_Alahuzott
        '
        Me.cmd_Alahuzott.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Alahuzott.Image = CType(resources.GetObject("cmd_Alahuzott.Image"), System.Drawing.Image)
        Me.cmd_Alahuzott.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Alahuzott.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Alahuzott.Name = "cmd_Alahuzott"
        Me.cmd_Alahuzott.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Alahuzott.Text = "ToolStripButton2"
        Me.cmd_Alahuzott.ToolTipText = "Aláhúzott"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmd_Balra
        '
        Me.cmd_Balra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Balra.Image = CType(resources.GetObject("cmd_Balra.Image"), System.Drawing.Image)
        Me.cmd_Balra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Balra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Balra.Name = "cmd_Balra"
        Me.cmd_Balra.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Balra.Text = "ToolStripButton1"
        Me.cmd_Balra.ToolTipText = "Balra zárt."
        '
        'cmd_Kozepre
        '
        Me.cmd_Kozepre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Kozepre.Image = CType(resources.GetObject("cmd_Kozepre.Image"), System.Drawing.Image)
        Me.cmd_Kozepre.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Kozepre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Kozepre.Name = "cmd_Kozepre"
        Me.cmd_Kozepre.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Kozepre.Text = "ToolStripButton2"
        Me.cmd_Kozepre.ToolTipText = "Középre igazított."
        '
        'cmd_Jobbra
        '
        Me.cmd_Jobbra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Jobbra.Image = CType(resources.GetObject("cmd_Jobbra.Image"), System.Drawing.Image)
        Me.cmd_Jobbra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Jobbra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Jobbra.Name = "cmd_Jobbra"
        Me.cmd_Jobbra.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Jobbra.Text = "ToolStripButton3"
        Me.cmd_Jobbra.ToolTipText = "Jobbra zárt."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmd_Font
        '
        Me.cmd_Font.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Font.Image = CType(resources.GetObject("cmd_Font.Image"), System.Drawing.Image)
        Me.cmd_Font.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Font.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Font.Name = "cmd_Font"
        Me.cmd_Font.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Font.Text = "ToolStripButton1"
        Me.cmd_Font.ToolTipText = "Betű típus és méret."
        '
        'cmd_Szin
        '
        Me.cmd_Szin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_Szin.Image = CType(resources.GetObject("cmd_Szin.Image"), System.Drawing.Image)
        Me.cmd_Szin.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmd_Szin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_Szin.Name = "cmd_Szin"
        Me.cmd_Szin.Size = New System.Drawing.Size(23, 22)
        Me.cmd_Szin.Text = "ToolStripButton2"
        Me.cmd_Szin.ToolTipText = "Betű színe."
        '
        'cmd_SzimbolumBeszurasa
        '
        Me.cmd_SzimbolumBeszurasa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_SzimbolumBeszurasa.Image = CType(resources.GetObject("cmd_SzimbolumBeszurasa.Image"), System.Drawing.Image)
        Me.cmd_SzimbolumBeszurasa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_SzimbolumBeszurasa.Name = "cmd_SzimbolumBeszurasa"
        Me.cmd_SzimbolumBeszurasa.Size = New System.Drawing.Size(23, 22)
        Me.cmd_SzimbolumBeszurasa.Text = "ToolStripButton3"
        Me.cmd_SzimbolumBeszurasa.ToolTipText = "Speciális szimbólunok beszúrása"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Visszavonás."
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "Mégis."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmd_SablonKivalaszto, Me.ToolStripSeparator4, Me.cmd_Bold, Me.cmd_Dolt, Me.cmd_Alahuzott, Me.ToolStripSeparator1, Me.cmd_Balra, Me.cmd_Kozepre, Me.cmd_Jobbra, Me.ToolStripSeparator2, Me.cmd_Font, Me.cmd_Szin, Me.cmd_SzimbolumBeszurasa, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(671, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'usr_RichTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "usr_RichTextBox"
        Me.Size = New System.Drawing.Size(671, 386)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmd_SablonKivalaszto As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmd_Bold As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_Dolt As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_Alahuzott As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmd_Balra As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_Kozepre As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_Jobbra As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmd_Font As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_Szin As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_SzimbolumBeszurasa As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
End Class
