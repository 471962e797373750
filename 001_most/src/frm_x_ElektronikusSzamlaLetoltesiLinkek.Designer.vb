<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_ElektronikusSzamlaLetoltesiLinkek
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_ElektronikusSzamlaLetoltesiLinkek))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_UgyfelNeve = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_BizonylatSorszam = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_OsszesSzamlaLetöltesiLinkje = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_EgySzamlaLetöltesiLinkje = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_CopyOsszesSzamlaLinkje = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_CopyEgySzamlaLinkje = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmd_CopyEgySzamlaLinkje)
        Me.GroupBox1.Controls.Add(Me.cmd_CopyOsszesSzamlaLinkje)
        Me.GroupBox1.Controls.Add(Me.txt_UgyfelNeve)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_BizonylatSorszam)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_OsszesSzamlaLetöltesiLinkje)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_EgySzamlaLetöltesiLinkje)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(764, 289)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'txt_UgyfelNeve
        '
        Me.txt_UgyfelNeve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UgyfelNeve.Location = New System.Drawing.Point(24, 96)
        Me.txt_UgyfelNeve.Name = "txt_UgyfelNeve"
        Me.txt_UgyfelNeve.ReadOnly = True
        Me.txt_UgyfelNeve.Size = New System.Drawing.Size(714, 20)
        Me.txt_UgyfelNeve.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ügyfél neve:"
        '
        'txt_BizonylatSorszam
        '
        Me.txt_BizonylatSorszam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BizonylatSorszam.Location = New System.Drawing.Point(24, 48)
        Me.txt_BizonylatSorszam.Name = "txt_BizonylatSorszam"
        Me.txt_BizonylatSorszam.ReadOnly = True
        Me.txt_BizonylatSorszam.Size = New System.Drawing.Size(714, 20)
        Me.txt_BizonylatSorszam.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Számla sorszáma:"
        '
        'txt_OsszesSzamlaLetöltesiLinkje
        '
        Me.txt_OsszesSzamlaLetöltesiLinkje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_OsszesSzamlaLetöltesiLinkje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_OsszesSzamlaLetöltesiLinkje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_OsszesSzamlaLetöltesiLinkje.Location = New System.Drawing.Point(64, 240)
        Me.txt_OsszesSzamlaLetöltesiLinkje.Name = "txt_OsszesSzamlaLetöltesiLinkje"
        Me.txt_OsszesSzamlaLetöltesiLinkje.ReadOnly = True
        Me.txt_OsszesSzamlaLetöltesiLinkje.Size = New System.Drawing.Size(672, 13)
        Me.txt_OsszesSzamlaLetöltesiLinkje.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ügyfél összes számlájának letöltési linkje:"
        '
        'txt_EgySzamlaLetöltesiLinkje
        '
        Me.txt_EgySzamlaLetöltesiLinkje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_EgySzamlaLetöltesiLinkje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_EgySzamlaLetöltesiLinkje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_EgySzamlaLetöltesiLinkje.Location = New System.Drawing.Point(56, 176)
        Me.txt_EgySzamlaLetöltesiLinkje.Name = "txt_EgySzamlaLetöltesiLinkje"
        Me.txt_EgySzamlaLetöltesiLinkje.ReadOnly = True
        Me.txt_EgySzamlaLetöltesiLinkje.Size = New System.Drawing.Size(680, 13)
        Me.txt_EgySzamlaLetöltesiLinkje.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Egy számla letöltési linkje:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(8, 377)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "CTRL+F4"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(8, 313)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 30
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_CopyOsszesSzamlaLinkje
        '
        Me.cmd_CopyOsszesSzamlaLinkje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_CopyOsszesSzamlaLinkje.FlatAppearance.BorderSize = 0
        Me.cmd_CopyOsszesSzamlaLinkje.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_CopyOsszesSzamlaLinkje.Image = CType(resources.GetObject("cmd_CopyOsszesSzamlaLinkje.Image"), System.Drawing.Image)
        Me.cmd_CopyOsszesSzamlaLinkje.Location = New System.Drawing.Point(24, 232)
        Me.cmd_CopyOsszesSzamlaLinkje.Name = "cmd_CopyOsszesSzamlaLinkje"
        Me.cmd_CopyOsszesSzamlaLinkje.Size = New System.Drawing.Size(32, 32)
        Me.cmd_CopyOsszesSzamlaLinkje.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmd_CopyOsszesSzamlaLinkje, "Összes számla lénkéjen vágóasztalra másolása (CTRL+C)")
        Me.cmd_CopyOsszesSzamlaLinkje.UseVisualStyleBackColor = True
        '
        'cmd_CopyEgySzamlaLinkje
        '
        Me.cmd_CopyEgySzamlaLinkje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_CopyEgySzamlaLinkje.FlatAppearance.BorderSize = 0
        Me.cmd_CopyEgySzamlaLinkje.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_CopyEgySzamlaLinkje.Image = CType(resources.GetObject("cmd_CopyEgySzamlaLinkje.Image"), System.Drawing.Image)
        Me.cmd_CopyEgySzamlaLinkje.Location = New System.Drawing.Point(24, 168)
        Me.cmd_CopyEgySzamlaLinkje.Name = "cmd_CopyEgySzamlaLinkje"
        Me.cmd_CopyEgySzamlaLinkje.Size = New System.Drawing.Size(32, 32)
        Me.cmd_CopyEgySzamlaLinkje.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmd_CopyEgySzamlaLinkje, "Egy számla lénkéjen vágóasztalra másolása (CTRL+C)")
        Me.cmd_CopyEgySzamlaLinkje.UseVisualStyleBackColor = True
        '
        'frm_x_ElektronikusSzamlaLetoltesiLinkek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(780, 403)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_x_ElektronikusSzamlaLetoltesiLinkek"
        Me.Text = "frm_x_ElektronikusSzamlaLetoltesiLinkek"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_UgyfelNeve As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_BizonylatSorszam As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_OsszesSzamlaLetöltesiLinkje As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_EgySzamlaLetöltesiLinkje As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_CopyOsszesSzamlaLinkje As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_CopyEgySzamlaLinkje As Button
End Class
