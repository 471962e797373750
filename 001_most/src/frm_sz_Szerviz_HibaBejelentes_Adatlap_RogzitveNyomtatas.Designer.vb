<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Szoveg = New System.Windows.Forms.Label()
        Me.chk_HibafelveteliLap = New System.Windows.Forms.CheckBox()
        Me.chk_Munkalap = New System.Windows.Forms.CheckBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_Szoveg)
        Me.GroupBox1.Controls.Add(Me.chk_HibafelveteliLap)
        Me.GroupBox1.Controls.Add(Me.chk_Munkalap)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 145)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lbl_Szoveg
        '
        Me.lbl_Szoveg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Szoveg.Location = New System.Drawing.Point(24, 32)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(504, 40)
        Me.lbl_Szoveg.TabIndex = 2
        Me.lbl_Szoveg.Text = "Hibafelvétel sikeresen megtörtént. Válassza ki a nyomtatni szükséges dokumentumokat" &
    " majd kattintson a Nyomtat gombra. Ha nem szükséges nyomtatás, akkor a Bezár gomb" &
    "ra kattintva ez az ablak bezárható."
        '
        'chk_HibafelveteliLap
        '
        Me.chk_HibafelveteliLap.AutoSize = True
        Me.chk_HibafelveteliLap.Location = New System.Drawing.Point(24, 80)
        Me.chk_HibafelveteliLap.Name = "chk_HibafelveteliLap"
        Me.chk_HibafelveteliLap.Size = New System.Drawing.Size(158, 17)
        Me.chk_HibafelveteliLap.TabIndex = 1
        Me.chk_HibafelveteliLap.Text = "Hibafelvételi lap nyomtatása"
        Me.chk_HibafelveteliLap.UseVisualStyleBackColor = True
        '
        'chk_Munkalap
        '
        Me.chk_Munkalap.AutoSize = True
        Me.chk_Munkalap.Location = New System.Drawing.Point(24, 104)
        Me.chk_Munkalap.Name = "chk_Munkalap"
        Me.chk_Munkalap.Size = New System.Drawing.Size(130, 17)
        Me.chk_Munkalap.TabIndex = 0
        Me.chk_Munkalap.Text = "Munkalap nyomtatása"
        Me.chk_Munkalap.UseVisualStyleBackColor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(296, 167)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(432, 167)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 3
        Me.cmd_Rendben.Text = "Nyomtat"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(569, 230)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lbl_Szoveg As Label
    Friend WithEvents chk_HibafelveteliLap As CheckBox
    Friend WithEvents chk_Munkalap As CheckBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
