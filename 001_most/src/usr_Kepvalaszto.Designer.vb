<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_Kepvalaszto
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pct_Valtozott = New System.Windows.Forms.PictureBox()
        Me.lnk_KepValasztas = New System.Windows.Forms.LinkLabel()
        Me.lnk_KepEltavolitasa = New System.Windows.Forms.LinkLabel()
        Me.chk_Alapertelmezett = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Valtozott, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(212, 88)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        '
        'pct_Valtozott
        '
        Me.pct_Valtozott.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pct_Valtozott.BackColor = System.Drawing.Color.Orange
        Me.pct_Valtozott.Location = New System.Drawing.Point(218, 4)
        Me.pct_Valtozott.Name = "pct_Valtozott"
        Me.pct_Valtozott.Size = New System.Drawing.Size(10, 10)
        Me.pct_Valtozott.TabIndex = 1
        Me.pct_Valtozott.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Valtozott, "Módosítva, mentéskor kerül tárolásra.")
        Me.pct_Valtozott.Visible = False
        '
        'lnk_KepValasztas
        '
        Me.lnk_KepValasztas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_KepValasztas.AutoSize = True
        Me.lnk_KepValasztas.Location = New System.Drawing.Point(4, 98)
        Me.lnk_KepValasztas.Name = "lnk_KepValasztas"
        Me.lnk_KepValasztas.Size = New System.Drawing.Size(52, 13)
        Me.lnk_KepValasztas.TabIndex = 2
        Me.lnk_KepValasztas.TabStop = True
        Me.lnk_KepValasztas.Text = "Tallózás..."
        Me.ToolTip1.SetToolTip(Me.lnk_KepValasztas, "Kép kiválasztása fájlból.")
        '
        'lnk_KepEltavolitasa
        '
        Me.lnk_KepEltavolitasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_KepEltavolitasa.AutoSize = True
        Me.lnk_KepEltavolitasa.Enabled = False
        Me.lnk_KepEltavolitasa.Location = New System.Drawing.Point(64, 98)
        Me.lnk_KepEltavolitasa.Name = "lnk_KepEltavolitasa"
        Me.lnk_KepEltavolitasa.Size = New System.Drawing.Size(59, 13)
        Me.lnk_KepEltavolitasa.TabIndex = 3
        Me.lnk_KepEltavolitasa.TabStop = True
        Me.lnk_KepEltavolitasa.Text = "Eltávolítás"
        '
        'chk_Alapertelmezett
        '
        Me.chk_Alapertelmezett.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Alapertelmezett.AutoSize = True
        Me.chk_Alapertelmezett.Enabled = False
        Me.chk_Alapertelmezett.Location = New System.Drawing.Point(128, 97)
        Me.chk_Alapertelmezett.Name = "chk_Alapertelmezett"
        Me.chk_Alapertelmezett.Size = New System.Drawing.Size(98, 17)
        Me.chk_Alapertelmezett.TabIndex = 4
        Me.chk_Alapertelmezett.Text = "Alapértelmezett"
        Me.chk_Alapertelmezett.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Képek|*.jpg;*.jpeg;*.png;*.gif;*.bmp|Minden fájl|*.*"
        '
        'usr_Kepvalaszto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chk_Alapertelmezett)
        Me.Controls.Add(Me.lnk_KepEltavolitasa)
        Me.Controls.Add(Me.lnk_KepValasztas)
        Me.Controls.Add(Me.pct_Valtozott)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "usr_Kepvalaszto"
        Me.Size = New System.Drawing.Size(232, 118)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Valtozott, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents pct_Valtozott As PictureBox
    Friend WithEvents lnk_KepValasztas As LinkLabel
    Friend WithEvents lnk_KepEltavolitasa As LinkLabel
    Friend WithEvents chk_Alapertelmezett As CheckBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
End Class
