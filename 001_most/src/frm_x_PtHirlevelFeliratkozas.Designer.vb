<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_PtHirlevelFeliratkozas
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
        Me.lbl_Leiras = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Nev = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Email = New System.Windows.Forms.TextBox()
        Me.chk_Nem = New System.Windows.Forms.CheckBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Leiras
        '
        Me.lbl_Leiras.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Leiras.Name = "lbl_Leiras"
        Me.lbl_Leiras.Size = New System.Drawing.Size(448, 44)
        Me.lbl_Leiras.Text = "Iratkozzon fel hírlevelünkre! Értesítjük az új funkciókról, a jogszabályi változásokhoz igazodó frissítésekről és a hasznos tudnivalókról."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Név:"
        '
        'txt_Nev
        '
        Me.txt_Nev.Location = New System.Drawing.Point(16, 88)
        Me.txt_Nev.Name = "txt_Nev"
        Me.txt_Nev.Size = New System.Drawing.Size(448, 20)
        Me.txt_Nev.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Text = "Email cím:"
        '
        'txt_Email
        '
        Me.txt_Email.Location = New System.Drawing.Point(16, 132)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(448, 20)
        Me.txt_Email.TabIndex = 1
        '
        'chk_Nem
        '
        Me.chk_Nem.Location = New System.Drawing.Point(16, 168)
        Me.chk_Nem.Name = "chk_Nem"
        Me.chk_Nem.Size = New System.Drawing.Size(300, 17)
        Me.chk_Nem.AutoSize = True
        Me.chk_Nem.TabIndex = 2
        Me.chk_Nem.Text = "Nem kérek hírlevelet, ne kérdezze többet."
        Me.chk_Nem.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(200, 200)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Később"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "A következő indításkor újra megkérdezi.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Location = New System.Drawing.Point(336, 200)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.TabIndex = 3
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_x_PtHirlevelFeliratkozas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.CancelButton = Me.cmd_Megsem
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 260)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.chk_Nem)
        Me.Controls.Add(Me.txt_Email)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Nev)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Leiras)
        Me.Name = "frm_x_PtHirlevelFeliratkozas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hírlevél feliratkozás"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Leiras As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_Nev As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Email As TextBox
    Friend WithEvents chk_Nem As CheckBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
