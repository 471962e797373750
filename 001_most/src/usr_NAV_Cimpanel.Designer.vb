<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usr_NAV_Cimpanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_iranyitoszam = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_telepules = New System.Windows.Forms.TextBox()
        Me.txt_kerulet = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_kozterulet_neve = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_kozterulet_jellege = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_hazszam = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_epulet = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_lepcsohaz = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_szint = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_ajto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Iranyitoszám:"
        '
        'txt_iranyitoszam
        '
        Me.txt_iranyitoszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_iranyitoszam.Location = New System.Drawing.Point(0, 16)
        Me.txt_iranyitoszam.Name = "txt_iranyitoszam"
        Me.txt_iranyitoszam.Size = New System.Drawing.Size(423, 20)
        Me.txt_iranyitoszam.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Település:"
        '
        'txt_telepules
        '
        Me.txt_telepules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_telepules.Location = New System.Drawing.Point(0, 56)
        Me.txt_telepules.Name = "txt_telepules"
        Me.txt_telepules.Size = New System.Drawing.Size(423, 20)
        Me.txt_telepules.TabIndex = 3
        '
        'txt_kerulet
        '
        Me.txt_kerulet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_kerulet.Location = New System.Drawing.Point(0, 96)
        Me.txt_kerulet.Name = "txt_kerulet"
        Me.txt_kerulet.Size = New System.Drawing.Size(423, 20)
        Me.txt_kerulet.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Kerület:"
        '
        'txt_kozterulet_neve
        '
        Me.txt_kozterulet_neve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_kozterulet_neve.Location = New System.Drawing.Point(0, 136)
        Me.txt_kozterulet_neve.Name = "txt_kozterulet_neve"
        Me.txt_kozterulet_neve.Size = New System.Drawing.Size(423, 20)
        Me.txt_kozterulet_neve.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Közterület neve:"
        '
        'txt_kozterulet_jellege
        '
        Me.txt_kozterulet_jellege.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_kozterulet_jellege.Location = New System.Drawing.Point(0, 176)
        Me.txt_kozterulet_jellege.Name = "txt_kozterulet_jellege"
        Me.txt_kozterulet_jellege.Size = New System.Drawing.Size(423, 20)
        Me.txt_kozterulet_jellege.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Közterület jellege:"
        '
        'txt_hazszam
        '
        Me.txt_hazszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_hazszam.Location = New System.Drawing.Point(0, 216)
        Me.txt_hazszam.Name = "txt_hazszam"
        Me.txt_hazszam.Size = New System.Drawing.Size(423, 20)
        Me.txt_hazszam.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Házszám:"
        '
        'txt_epulet
        '
        Me.txt_epulet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_epulet.Location = New System.Drawing.Point(0, 256)
        Me.txt_epulet.Name = "txt_epulet"
        Me.txt_epulet.Size = New System.Drawing.Size(423, 20)
        Me.txt_epulet.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(0, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Épület:"
        '
        'txt_lepcsohaz
        '
        Me.txt_lepcsohaz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_lepcsohaz.Location = New System.Drawing.Point(0, 296)
        Me.txt_lepcsohaz.Name = "txt_lepcsohaz"
        Me.txt_lepcsohaz.Size = New System.Drawing.Size(423, 20)
        Me.txt_lepcsohaz.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(0, 280)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Lépcsőház:"
        '
        'txt_szint
        '
        Me.txt_szint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_szint.Location = New System.Drawing.Point(0, 336)
        Me.txt_szint.Name = "txt_szint"
        Me.txt_szint.Size = New System.Drawing.Size(423, 20)
        Me.txt_szint.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 320)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Szint:"
        '
        'txt_ajto
        '
        Me.txt_ajto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ajto.Location = New System.Drawing.Point(0, 376)
        Me.txt_ajto.Name = "txt_ajto"
        Me.txt_ajto.Size = New System.Drawing.Size(423, 20)
        Me.txt_ajto.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(0, 360)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Ajtó:"
        '
        'usr_NAV_Cimpanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txt_ajto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_szint)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_lepcsohaz)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_epulet)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_hazszam)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_kozterulet_jellege)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_kozterulet_neve)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_kerulet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_telepules)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_iranyitoszam)
        Me.Controls.Add(Me.Label1)
        Me.Name = "usr_NAV_Cimpanel"
        Me.Size = New System.Drawing.Size(428, 398)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_iranyitoszam As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_telepules As TextBox
    Friend WithEvents txt_kerulet As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_kozterulet_neve As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_kozterulet_jellege As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_hazszam As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_epulet As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_lepcsohaz As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_szint As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_ajto As TextBox
    Friend WithEvents Label10 As Label
End Class
