<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_CheckedListbox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_CheckedListbox))
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.lnk_Forditva = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_Enter = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.txt_Kereses = New System.Windows.Forms.TextBox()
        Me.lbl_Kereses = New System.Windows.Forms.Label()
        Me.lbl_MindosszesenBejelolve = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_OsszesSor = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 83)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.ScrollAlwaysVisible = True
        Me.CheckedListBox1.Size = New System.Drawing.Size(403, 319)
        Me.CheckedListBox1.TabIndex = 0
        '
        'lnk_Forditva
        '
        Me.lnk_Forditva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_Forditva.Image = CType(resources.GetObject("lnk_Forditva.Image"), System.Drawing.Image)
        Me.lnk_Forditva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnk_Forditva.Location = New System.Drawing.Point(4, 57)
        Me.lnk_Forditva.Name = "lnk_Forditva"
        Me.lnk_Forditva.Size = New System.Drawing.Size(104, 23)
        Me.lnk_Forditva.TabIndex = 1
        Me.lnk_Forditva.TabStop = True
        Me.lnk_Forditva.Text = "Kijelölés fordítva"
        Me.lnk_Forditva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(144, 528)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Enter
        '
        Me.lbl_Enter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Enter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Enter.ForeColor = System.Drawing.Color.Green
        Me.lbl_Enter.Location = New System.Drawing.Point(280, 528)
        Me.lbl_Enter.Name = "lbl_Enter"
        Me.lbl_Enter.Size = New System.Drawing.Size(128, 16)
        Me.lbl_Enter.TabIndex = 32
        Me.lbl_Enter.Text = "ENTER"
        Me.lbl_Enter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(144, 480)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(280, 480)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 31
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'lbl_Info
        '
        Me.lbl_Info.Location = New System.Drawing.Point(8, 429)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(400, 35)
        Me.lbl_Info.TabIndex = 34
        Me.lbl_Info.Text = "Jelölje be a szükséges elemeket."
        '
        'txt_Kereses
        '
        Me.txt_Kereses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Kereses.Location = New System.Drawing.Point(45, 25)
        Me.txt_Kereses.Name = "txt_Kereses"
        Me.txt_Kereses.Size = New System.Drawing.Size(343, 20)
        Me.txt_Kereses.TabIndex = 36
        '
        'lbl_Kereses
        '
        Me.lbl_Kereses.AutoSize = True
        Me.lbl_Kereses.Location = New System.Drawing.Point(45, 9)
        Me.lbl_Kereses.Name = "lbl_Kereses"
        Me.lbl_Kereses.Size = New System.Drawing.Size(79, 13)
        Me.lbl_Kereses.TabIndex = 35
        Me.lbl_Kereses.Text = "Elem keresése:"
        '
        'lbl_MindosszesenBejelolve
        '
        Me.lbl_MindosszesenBejelolve.AutoSize = True
        Me.lbl_MindosszesenBejelolve.Location = New System.Drawing.Point(8, 405)
        Me.lbl_MindosszesenBejelolve.Name = "lbl_MindosszesenBejelolve"
        Me.lbl_MindosszesenBejelolve.Size = New System.Drawing.Size(131, 13)
        Me.lbl_MindosszesenBejelolve.TabIndex = 37
        Me.lbl_MindosszesenBejelolve.Text = "Mindösszesen bejelölve: 0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'lbl_OsszesSor
        '
        Me.lbl_OsszesSor.Location = New System.Drawing.Point(352, 405)
        Me.lbl_OsszesSor.Name = "lbl_OsszesSor"
        Me.lbl_OsszesSor.Size = New System.Drawing.Size(59, 23)
        Me.lbl_OsszesSor.TabIndex = 39
        Me.lbl_OsszesSor.Text = "#0"
        Me.lbl_OsszesSor.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lbl_OsszesSor, "Mindösszesen elemek száma")
        '
        'frm_x_CheckedListbox
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(419, 549)
        Me.Controls.Add(Me.lbl_OsszesSor)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbl_MindosszesenBejelolve)
        Me.Controls.Add(Me.txt_Kereses)
        Me.Controls.Add(Me.lbl_Kereses)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Enter)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.lnk_Forditva)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_CheckedListbox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_x_CheckedListbox"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents lnk_Forditva As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Enter As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Info As System.Windows.Forms.Label
    Friend WithEvents txt_Kereses As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Kereses As System.Windows.Forms.Label
    Friend WithEvents lbl_MindosszesenBejelolve As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_OsszesSor As Label
End Class
