<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_L_AfaKimutatas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_L_AfaKimutatas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_DatumMezo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_AfaKotelezettsegHUF = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Nyomtat = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.txt_KonyvVezetesiPenznem = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_DatumMezo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(752, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'cmb_DatumMezo
        '
        Me.cmb_DatumMezo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_DatumMezo.FormattingEnabled = True
        Me.cmb_DatumMezo.Items.AddRange(New Object() {"Kelt", "Teljesítés dátuma"})
        Me.cmb_DatumMezo.Location = New System.Drawing.Point(256, 48)
        Me.cmb_DatumMezo.Name = "cmb_DatumMezo"
        Me.cmb_DatumMezo.Size = New System.Drawing.Size(169, 21)
        Me.cmb_DatumMezo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(256, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Dátum mező:"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(16, 24)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(221, 56)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'tmr_Load
        '
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 568)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 504)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 36
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txt_KonyvVezetesiPenznem)
        Me.GroupBox2.Controls.Add(Me.txt_AfaKotelezettsegHUF)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(112, 504)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 72)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Összesn"
        '
        'txt_AfaKotelezettsegHUF
        '
        Me.txt_AfaKotelezettsegHUF.Location = New System.Drawing.Point(8, 40)
        Me.txt_AfaKotelezettsegHUF.Name = "txt_AfaKotelezettsegHUF"
        Me.txt_AfaKotelezettsegHUF.ReadOnly = True
        Me.txt_AfaKotelezettsegHUF.Size = New System.Drawing.Size(168, 20)
        Me.txt_AfaKotelezettsegHUF.TabIndex = 1
        Me.txt_AfaKotelezettsegHUF.Text = "0"
        Me.txt_AfaKotelezettsegHUF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ÁFA kötelezettség KV:"
        '
        'cmd_Nyomtat
        '
        Me.cmd_Nyomtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Nyomtat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Nyomtat.Image = CType(resources.GetObject("cmd_Nyomtat.Image"), System.Drawing.Image)
        Me.cmd_Nyomtat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Nyomtat.Location = New System.Drawing.Point(664, 504)
        Me.cmd_Nyomtat.Name = "cmd_Nyomtat"
        Me.cmd_Nyomtat.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Nyomtat.TabIndex = 39
        Me.cmd_Nyomtat.Tag = ""
        Me.cmd_Nyomtat.Text = "Nyomtat"
        Me.cmd_Nyomtat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Nyomtat.UseVisualStyleBackColor = True
        Me.cmd_Nyomtat.UseWaitCursor = False
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 128)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(752, 368)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'txt_KonyvVezetesiPenznem
        '
        Me.txt_KonyvVezetesiPenznem.Location = New System.Drawing.Point(184, 40)
        Me.txt_KonyvVezetesiPenznem.Name = "txt_KonyvVezetesiPenznem"
        Me.txt_KonyvVezetesiPenznem.ReadOnly = True
        Me.txt_KonyvVezetesiPenznem.Size = New System.Drawing.Size(56, 20)
        Me.txt_KonyvVezetesiPenznem.TabIndex = 2
        '
        'frm_L_AfaKimutatas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 589)
        Me.Controls.Add(Me.cmd_Nyomtat)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_L_AfaKimutatas"
        Me.Text = "frm_L_AfaKimutatas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_AfaKotelezettsegHUF As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Nyomtat As System.Windows.Forms.Button
    Friend WithEvents cmb_DatumMezo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_KonyvVezetesiPenznem As System.Windows.Forms.TextBox
End Class
