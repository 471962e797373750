<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_NyelvfuggoSzovegekBekerese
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
        Me.lbl_ENG = New System.Windows.Forms.Label()
        Me.txt_ENG = New System.Windows.Forms.TextBox()
        Me.lbl_GER = New System.Windows.Forms.Label()
        Me.txt_GER = New System.Windows.Forms.TextBox()
        Me.lbl_SLK = New System.Windows.Forms.Label()
        Me.txt_SLK = New System.Windows.Forms.TextBox()
        Me.lbl_ROM = New System.Windows.Forms.Label()
        Me.txt_ROM = New System.Windows.Forms.TextBox()
        Me.lbl_ITA = New System.Windows.Forms.Label()
        Me.txt_ITA = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lbl_ENG
        '
        Me.lbl_ENG.AutoSize = True
        Me.lbl_ENG.Location = New System.Drawing.Point(8, 11)
        Me.lbl_ENG.Name = "lbl_ENG"
        Me.lbl_ENG.Size = New System.Drawing.Size(60, 13)
        Me.lbl_ENG.TabIndex = 0
        Me.lbl_ENG.Text = "Angol:"
        '
        'txt_ENG
        '
        Me.txt_ENG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ENG.Location = New System.Drawing.Point(80, 8)
        Me.txt_ENG.MaxLength = 255
        Me.txt_ENG.Name = "txt_ENG"
        Me.txt_ENG.Size = New System.Drawing.Size(424, 20)
        Me.txt_ENG.TabIndex = 1
        '
        'lbl_GER
        '
        Me.lbl_GER.AutoSize = True
        Me.lbl_GER.Location = New System.Drawing.Point(8, 43)
        Me.lbl_GER.Name = "lbl_GER"
        Me.lbl_GER.Size = New System.Drawing.Size(60, 13)
        Me.lbl_GER.TabIndex = 2
        Me.lbl_GER.Text = "Német:"
        '
        'txt_GER
        '
        Me.txt_GER.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_GER.Location = New System.Drawing.Point(80, 40)
        Me.txt_GER.MaxLength = 255
        Me.txt_GER.Name = "txt_GER"
        Me.txt_GER.Size = New System.Drawing.Size(424, 20)
        Me.txt_GER.TabIndex = 3
        '
        'lbl_SLK
        '
        Me.lbl_SLK.AutoSize = True
        Me.lbl_SLK.Location = New System.Drawing.Point(8, 75)
        Me.lbl_SLK.Name = "lbl_SLK"
        Me.lbl_SLK.Size = New System.Drawing.Size(60, 13)
        Me.lbl_SLK.TabIndex = 4
        Me.lbl_SLK.Text = "Szlovák:"
        '
        'txt_SLK
        '
        Me.txt_SLK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SLK.Location = New System.Drawing.Point(80, 72)
        Me.txt_SLK.MaxLength = 255
        Me.txt_SLK.Name = "txt_SLK"
        Me.txt_SLK.Size = New System.Drawing.Size(424, 20)
        Me.txt_SLK.TabIndex = 5
        '
        'lbl_ROM
        '
        Me.lbl_ROM.AutoSize = True
        Me.lbl_ROM.Location = New System.Drawing.Point(8, 107)
        Me.lbl_ROM.Name = "lbl_ROM"
        Me.lbl_ROM.Size = New System.Drawing.Size(60, 13)
        Me.lbl_ROM.TabIndex = 6
        Me.lbl_ROM.Text = "Román:"
        '
        'txt_ROM
        '
        Me.txt_ROM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ROM.Location = New System.Drawing.Point(80, 104)
        Me.txt_ROM.MaxLength = 255
        Me.txt_ROM.Name = "txt_ROM"
        Me.txt_ROM.Size = New System.Drawing.Size(424, 20)
        Me.txt_ROM.TabIndex = 7
        '
        'lbl_ITA
        '
        Me.lbl_ITA.AutoSize = True
        Me.lbl_ITA.Location = New System.Drawing.Point(8, 139)
        Me.lbl_ITA.Name = "lbl_ITA"
        Me.lbl_ITA.Size = New System.Drawing.Size(60, 13)
        Me.lbl_ITA.TabIndex = 8
        Me.lbl_ITA.Text = "Olasz:"
        '
        'txt_ITA
        '
        Me.txt_ITA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ITA.Location = New System.Drawing.Point(80, 136)
        Me.txt_ITA.MaxLength = 255
        Me.txt_ITA.Name = "txt_ITA"
        Me.txt_ITA.Size = New System.Drawing.Size(424, 20)
        Me.txt_ITA.TabIndex = 9
        '
        'usr_NyelvfuggoSzovegekBekerese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txt_ENG)
        Me.Controls.Add(Me.lbl_ENG)
        Me.Controls.Add(Me.txt_GER)
        Me.Controls.Add(Me.lbl_GER)
        Me.Controls.Add(Me.txt_SLK)
        Me.Controls.Add(Me.lbl_SLK)
        Me.Controls.Add(Me.txt_ROM)
        Me.Controls.Add(Me.lbl_ROM)
        Me.Controls.Add(Me.txt_ITA)
        Me.Controls.Add(Me.lbl_ITA)
        Me.Name = "usr_NyelvfuggoSzovegekBekerese"
        Me.Size = New System.Drawing.Size(512, 168)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ENG As Label
    Friend WithEvents txt_ENG As TextBox
    Friend WithEvents lbl_GER As Label
    Friend WithEvents txt_GER As TextBox
    Friend WithEvents lbl_SLK As Label
    Friend WithEvents txt_SLK As TextBox
    Friend WithEvents lbl_ROM As Label
    Friend WithEvents txt_ROM As TextBox
    Friend WithEvents lbl_ITA As Label
    Friend WithEvents txt_ITA As TextBox
End Class
