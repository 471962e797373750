<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.lbl_Felvitel = New System.Windows.Forms.Label()
        Me.lbl_Modositas = New System.Windows.Forms.Label()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.lbl_Torles = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New Global.most.usr_datagridview()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 504)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 440)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.Image = CType(resources.GetObject("cmd_Modositas.Image"), System.Drawing.Image)
        Me.cmd_Modositas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Modositas.Location = New System.Drawing.Point(800, 440)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Modositas.TabIndex = 34
        Me.cmd_Modositas.Tag = "lbl_Modositas"
        Me.cmd_Modositas.Text = "Módosítás"
        Me.cmd_Modositas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "Már létező sablon szerkesztése")
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.Image = CType(resources.GetObject("cmd_Felvitel.Image"), System.Drawing.Image)
        Me.cmd_Felvitel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Felvitel.Location = New System.Drawing.Point(696, 440)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(96, 65)
        Me.cmd_Felvitel.TabIndex = 32
        Me.cmd_Felvitel.Tag = "lbl_Felvitel"
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.cmd_Felvitel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új sablon létrehozása")
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        '
        'lbl_Felvitel
        '
        Me.lbl_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Felvitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Felvitel.ForeColor = System.Drawing.Color.Green
        Me.lbl_Felvitel.Location = New System.Drawing.Point(704, 504)
        Me.lbl_Felvitel.Name = "lbl_Felvitel"
        Me.lbl_Felvitel.Size = New System.Drawing.Size(88, 16)
        Me.lbl_Felvitel.TabIndex = 36
        Me.lbl_Felvitel.Text = "INS"
        Me.lbl_Felvitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Modositas
        '
        Me.lbl_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Modositas.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Modositas.ForeColor = System.Drawing.Color.Green
        Me.lbl_Modositas.Location = New System.Drawing.Point(800, 504)
        Me.lbl_Modositas.Name = "lbl_Modositas"
        Me.lbl_Modositas.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Modositas.TabIndex = 33
        Me.lbl_Modositas.Text = "ENTER"
        Me.lbl_Modositas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
        Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Torles.Location = New System.Drawing.Point(904, 440)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(96, 66)
        Me.cmd_Torles.TabIndex = 37
        Me.cmd_Torles.Tag = "lbl_Torles"
        Me.cmd_Torles.Text = "Törlés"
        Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Sablon végleges eltávolítása")
        Me.cmd_Torles.UseVisualStyleBackColor = True
        '
        'lbl_Torles
        '
        Me.lbl_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Torles.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Torles.ForeColor = System.Drawing.Color.Green
        Me.lbl_Torles.Location = New System.Drawing.Point(904, 504)
        Me.lbl_Torles.Name = "lbl_Torles"
        Me.lbl_Torles.Size = New System.Drawing.Size(96, 16)
        Me.lbl_Torles.TabIndex = 35
        Me.lbl_Torles.Text = "DEL"
        Me.lbl_Torles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(128, 440)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(184, 64)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "fejlesztésben teszt"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 8)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(992, 424)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 526)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.lbl_Felvitel)
        Me.Controls.Add(Me.lbl_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.lbl_Torles)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok"
        Me.Text = "frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmd_Felvitel As Button
    Friend WithEvents lbl_Felvitel As Label
    Friend WithEvents lbl_Modositas As Label
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents lbl_Torles As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Button1 As Button
End Class
