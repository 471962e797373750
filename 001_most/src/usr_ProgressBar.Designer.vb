<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_ProgressBar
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
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbl_ElteltIdo = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_HatraLevoIdo = New System.Windows.Forms.Label()
        Me.lbl_KezdesIdopont = New System.Windows.Forms.Label()
        Me.lbl_VarhatoBefejezesIdopont = New System.Windows.Forms.Label()
        Me.lbl_Szazalek = New System.Windows.Forms.Label()
        Me.lbl_Db = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1008, 114)
        Me.ProgressBar1.TabIndex = 0
        '
        'lbl_ElteltIdo
        '
        Me.lbl_ElteltIdo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_ElteltIdo.Location = New System.Drawing.Point(-3, 129)
        Me.lbl_ElteltIdo.Name = "lbl_ElteltIdo"
        Me.lbl_ElteltIdo.Size = New System.Drawing.Size(100, 16)
        Me.lbl_ElteltIdo.TabIndex = 1
        Me.lbl_ElteltIdo.Text = "00:00:00"
        Me.lbl_ElteltIdo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl_ElteltIdo, "Eltelt idő óó:pp:mm formátumban.")
        '
        'lbl_HatraLevoIdo
        '
        Me.lbl_HatraLevoIdo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HatraLevoIdo.Location = New System.Drawing.Point(914, 129)
        Me.lbl_HatraLevoIdo.Name = "lbl_HatraLevoIdo"
        Me.lbl_HatraLevoIdo.Size = New System.Drawing.Size(112, 14)
        Me.lbl_HatraLevoIdo.TabIndex = 2
        Me.lbl_HatraLevoIdo.Text = "00:00:00"
        Me.lbl_HatraLevoIdo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl_HatraLevoIdo, "Várható hátralévő idő óó:pp:mm formátumban.")
        '
        'lbl_KezdesIdopont
        '
        Me.lbl_KezdesIdopont.Location = New System.Drawing.Point(-3, 0)
        Me.lbl_KezdesIdopont.Name = "lbl_KezdesIdopont"
        Me.lbl_KezdesIdopont.Size = New System.Drawing.Size(100, 16)
        Me.lbl_KezdesIdopont.TabIndex = 3
        Me.lbl_KezdesIdopont.Text = "00:00"
        Me.lbl_KezdesIdopont.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl_KezdesIdopont, "Kezdés időpontja.")
        '
        'lbl_VarhatoBefejezesIdopont
        '
        Me.lbl_VarhatoBefejezesIdopont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VarhatoBefejezesIdopont.Location = New System.Drawing.Point(927, 0)
        Me.lbl_VarhatoBefejezesIdopont.Name = "lbl_VarhatoBefejezesIdopont"
        Me.lbl_VarhatoBefejezesIdopont.Size = New System.Drawing.Size(100, 16)
        Me.lbl_VarhatoBefejezesIdopont.TabIndex = 4
        Me.lbl_VarhatoBefejezesIdopont.Text = "00:00"
        Me.lbl_VarhatoBefejezesIdopont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbl_VarhatoBefejezesIdopont, "Várható befejezés időpontja.")
        '
        'lbl_Szazalek
        '
        Me.lbl_Szazalek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Szazalek.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Szazalek.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Szazalek.Name = "lbl_Szazalek"
        Me.lbl_Szazalek.Size = New System.Drawing.Size(1024, 16)
        Me.lbl_Szazalek.TabIndex = 5
        Me.lbl_Szazalek.Text = "0.00%"
        Me.lbl_Szazalek.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Szazalek, "Teljes folyamat állapota százalékban.")
        '
        'lbl_Db
        '
        Me.lbl_Db.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Db.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Db.Location = New System.Drawing.Point(-1, 132)
        Me.lbl_Db.Name = "lbl_Db"
        Me.lbl_Db.Size = New System.Drawing.Size(1024, 16)
        Me.lbl_Db.TabIndex = 6
        Me.lbl_Db.Text = "0 / 0"
        Me.lbl_Db.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Db, "Teljes folyamat állapota százalékban.")
        '
        'usr_ProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbl_KezdesIdopont)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lbl_VarhatoBefejezesIdopont)
        Me.Controls.Add(Me.lbl_ElteltIdo)
        Me.Controls.Add(Me.lbl_Szazalek)
        Me.Controls.Add(Me.lbl_HatraLevoIdo)
        Me.Controls.Add(Me.lbl_Db)
        Me.Name = "usr_ProgressBar"
        Me.Size = New System.Drawing.Size(1023, 148)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lbl_ElteltIdo As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lbl_HatraLevoIdo As Label
    Friend WithEvents lbl_KezdesIdopont As Label
    Friend WithEvents lbl_VarhatoBefejezesIdopont As Label
    Friend WithEvents lbl_Szazalek As Label
    Friend WithEvents lbl_Db As Label
End Class
