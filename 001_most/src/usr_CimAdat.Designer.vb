<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_CimAdat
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Orszag = New System.Windows.Forms.Label()
        Me.txt_Orszag = New System.Windows.Forms.TextBox()
        Me.lbl_Iranyitoszam = New System.Windows.Forms.Label()
        Me.txt_Iranyitoszam = New System.Windows.Forms.TextBox()
        Me.lbl_Telepules = New System.Windows.Forms.Label()
        Me.txt_Telepules = New System.Windows.Forms.TextBox()
        Me.lbl_Cim = New System.Windows.Forms.Label()
        Me.txt_Cim = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_Orszag)
        Me.GroupBox1.Controls.Add(Me.lbl_Orszag)
        Me.GroupBox1.Controls.Add(Me.txt_Iranyitoszam)
        Me.GroupBox1.Controls.Add(Me.lbl_Iranyitoszam)
        Me.GroupBox1.Controls.Add(Me.txt_Telepules)
        Me.GroupBox1.Controls.Add(Me.lbl_Telepules)
        Me.GroupBox1.Controls.Add(Me.txt_Cim)
        Me.GroupBox1.Controls.Add(Me.lbl_Cim)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 116)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cím"
        '
        'lbl_Orszag
        '
        Me.lbl_Orszag.AutoSize = True
        Me.lbl_Orszag.Location = New System.Drawing.Point(8, 21)
        Me.lbl_Orszag.Name = "lbl_Orszag"
        Me.lbl_Orszag.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Orszag.TabIndex = 0
        Me.lbl_Orszag.Text = "Ország:"
        '
        'txt_Orszag
        '
        Me.txt_Orszag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Orszag.Location = New System.Drawing.Point(96, 18)
        Me.txt_Orszag.MaxLength = 255
        Me.txt_Orszag.Name = "txt_Orszag"
        Me.txt_Orszag.Size = New System.Drawing.Size(296, 20)
        Me.txt_Orszag.TabIndex = 1
        '
        'lbl_Iranyitoszam
        '
        Me.lbl_Iranyitoszam.AutoSize = True
        Me.lbl_Iranyitoszam.Location = New System.Drawing.Point(8, 45)
        Me.lbl_Iranyitoszam.Name = "lbl_Iranyitoszam"
        Me.lbl_Iranyitoszam.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Iranyitoszam.TabIndex = 2
        Me.lbl_Iranyitoszam.Text = "Irányítószám:"
        '
        'txt_Iranyitoszam
        '
        Me.txt_Iranyitoszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Iranyitoszam.Location = New System.Drawing.Point(96, 42)
        Me.txt_Iranyitoszam.MaxLength = 255
        Me.txt_Iranyitoszam.Name = "txt_Iranyitoszam"
        Me.txt_Iranyitoszam.Size = New System.Drawing.Size(296, 20)
        Me.txt_Iranyitoszam.TabIndex = 3
        '
        'lbl_Telepules
        '
        Me.lbl_Telepules.AutoSize = True
        Me.lbl_Telepules.Location = New System.Drawing.Point(8, 69)
        Me.lbl_Telepules.Name = "lbl_Telepules"
        Me.lbl_Telepules.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Telepules.TabIndex = 4
        Me.lbl_Telepules.Text = "Település:"
        '
        'txt_Telepules
        '
        Me.txt_Telepules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Telepules.Location = New System.Drawing.Point(96, 66)
        Me.txt_Telepules.MaxLength = 255
        Me.txt_Telepules.Name = "txt_Telepules"
        Me.txt_Telepules.Size = New System.Drawing.Size(296, 20)
        Me.txt_Telepules.TabIndex = 5
        '
        'lbl_Cim
        '
        Me.lbl_Cim.AutoSize = True
        Me.lbl_Cim.Location = New System.Drawing.Point(8, 93)
        Me.lbl_Cim.Name = "lbl_Cim"
        Me.lbl_Cim.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Cim.TabIndex = 6
        Me.lbl_Cim.Text = "Cím:"
        '
        'txt_Cim
        '
        Me.txt_Cim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Cim.Location = New System.Drawing.Point(96, 90)
        Me.txt_Cim.MaxLength = 255
        Me.txt_Cim.Name = "txt_Cim"
        Me.txt_Cim.Size = New System.Drawing.Size(296, 20)
        Me.txt_Cim.TabIndex = 7
        '
        'usr_CimAdat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "usr_CimAdat"
        Me.Size = New System.Drawing.Size(400, 116)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lbl_Orszag As Label
    Friend WithEvents txt_Orszag As TextBox
    Friend WithEvents lbl_Iranyitoszam As Label
    Friend WithEvents txt_Iranyitoszam As TextBox
    Friend WithEvents lbl_Telepules As Label
    Friend WithEvents txt_Telepules As TextBox
    Friend WithEvents lbl_Cim As Label
    Friend WithEvents txt_Cim As TextBox
End Class
