<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_UzenoFalEgyUzenet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_UzenoFalEgyUzenet))
        Me.pct_UzenetIkon = New System.Windows.Forms.PictureBox()
        Me.pct_Close = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Cim = New System.Windows.Forms.Label()
        Me.lbl_Szoveg = New System.Windows.Forms.Label()
        CType(Me.pct_UzenetIkon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pct_UzenetIkon
        '
        Me.pct_UzenetIkon.BackColor = System.Drawing.Color.Transparent
        Me.pct_UzenetIkon.Image = CType(resources.GetObject("pct_UzenetIkon.Image"), System.Drawing.Image)
        Me.pct_UzenetIkon.Location = New System.Drawing.Point(16, 16)
        Me.pct_UzenetIkon.Name = "pct_UzenetIkon"
        Me.pct_UzenetIkon.Size = New System.Drawing.Size(32, 32)
        Me.pct_UzenetIkon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_UzenetIkon.TabIndex = 2
        Me.pct_UzenetIkon.TabStop = False
        '
        'pct_Close
        '
        Me.pct_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pct_Close.BackColor = System.Drawing.Color.Transparent
        Me.pct_Close.Image = CType(resources.GetObject("pct_Close.Image"), System.Drawing.Image)
        Me.pct_Close.Location = New System.Drawing.Point(688, 16)
        Me.pct_Close.Name = "pct_Close"
        Me.pct_Close.Size = New System.Drawing.Size(16, 16)
        Me.pct_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_Close.TabIndex = 4
        Me.pct_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Close, "Üzenet bezárása.")
        Me.pct_Close.Visible = False
        '
        'lbl_Cim
        '
        Me.lbl_Cim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Cim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Cim.Location = New System.Drawing.Point(64, 16)
        Me.lbl_Cim.Name = "lbl_Cim"
        Me.lbl_Cim.Size = New System.Drawing.Size(608, 16)
        Me.lbl_Cim.TabIndex = 5
        Me.lbl_Cim.Text = "lbl_Cim"
        '
        'lbl_Szoveg
        '
        Me.lbl_Szoveg.AutoSize = True
        Me.lbl_Szoveg.Location = New System.Drawing.Point(64, 40)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(59, 13)
        Me.lbl_Szoveg.TabIndex = 6
        Me.lbl_Szoveg.Text = "lbl_Szoveg"
        '
        'usr_UzenoFalEgyUzenet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.pct_Close)
        Me.Controls.Add(Me.lbl_Szoveg)
        Me.Controls.Add(Me.pct_UzenetIkon)
        Me.Controls.Add(Me.lbl_Cim)
        Me.DoubleBuffered = True
        Me.Name = "usr_UzenoFalEgyUzenet"
        Me.Size = New System.Drawing.Size(711, 63)
        CType(Me.pct_UzenetIkon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pct_UzenetIkon As PictureBox
    Friend WithEvents pct_Close As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lbl_Cim As Label
    Friend WithEvents lbl_Szoveg As Label
End Class
