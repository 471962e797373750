<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VJ_UjVeteliJegyRogzitese_Rogzit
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
        Me.grp_Hazipenztar = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.cmb_HaziPenztar = New System.Windows.Forms.ComboBox()
        Me.chk_KifizetesPenztarbol = New System.Windows.Forms.CheckBox()
        Me.chk_BevetelezesRaktarra = New System.Windows.Forms.CheckBox()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.grp_Raktarkeszlet = New System.Windows.Forms.GroupBox()
        Me.lbl_Kerdes = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Osszeg = New System.Windows.Forms.Label()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.grp_Hazipenztar.SuspendLayout()
        Me.grp_Raktarkeszlet.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Hazipenztar
        '
        Me.grp_Hazipenztar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Hazipenztar.Controls.Add(Me.chk_KifizetesPenztarbol)
        Me.grp_Hazipenztar.Controls.Add(Me.cmb_HaziPenztar)
        Me.grp_Hazipenztar.Location = New System.Drawing.Point(8, 8)
        Me.grp_Hazipenztar.Name = "grp_Hazipenztar"
        Me.grp_Hazipenztar.Size = New System.Drawing.Size(424, 96)
        Me.grp_Hazipenztar.TabIndex = 0
        Me.grp_Hazipenztar.TabStop = False
        Me.grp_Hazipenztar.Text = "Házipénztár kezelése"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(160, 407)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(296, 407)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(152, 359)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(137, 48)
        Me.cmd_Megsem.TabIndex = 50
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(296, 359)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Rendben.TabIndex = 51
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'cmb_HaziPenztar
        '
        Me.cmb_HaziPenztar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_HaziPenztar.FormattingEnabled = True
        Me.cmb_HaziPenztar.Location = New System.Drawing.Point(16, 56)
        Me.cmb_HaziPenztar.Name = "cmb_HaziPenztar"
        Me.cmb_HaziPenztar.Size = New System.Drawing.Size(392, 21)
        Me.cmb_HaziPenztar.TabIndex = 0
        '
        'chk_KifizetesPenztarbol
        '
        Me.chk_KifizetesPenztarbol.AutoSize = True
        Me.chk_KifizetesPenztarbol.Location = New System.Drawing.Point(16, 32)
        Me.chk_KifizetesPenztarbol.Name = "chk_KifizetesPenztarbol"
        Me.chk_KifizetesPenztarbol.Size = New System.Drawing.Size(120, 17)
        Me.chk_KifizetesPenztarbol.TabIndex = 1
        Me.chk_KifizetesPenztarbol.Text = "Kifizetés pénztárból:"
        Me.chk_KifizetesPenztarbol.UseVisualStyleBackColor = True
        '
        'chk_BevetelezesRaktarra
        '
        Me.chk_BevetelezesRaktarra.AutoSize = True
        Me.chk_BevetelezesRaktarra.Location = New System.Drawing.Point(16, 24)
        Me.chk_BevetelezesRaktarra.Name = "chk_BevetelezesRaktarra"
        Me.chk_BevetelezesRaktarra.Size = New System.Drawing.Size(126, 17)
        Me.chk_BevetelezesRaktarra.TabIndex = 3
        Me.chk_BevetelezesRaktarra.Text = "Bevételezés raktárra:"
        Me.chk_BevetelezesRaktarra.UseVisualStyleBackColor = True
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.Location = New System.Drawing.Point(16, 48)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(392, 21)
        Me.cmb_Raktar.TabIndex = 2
        '
        'grp_Raktarkeszlet
        '
        Me.grp_Raktarkeszlet.Controls.Add(Me.chk_BevetelezesRaktarra)
        Me.grp_Raktarkeszlet.Controls.Add(Me.cmb_Raktar)
        Me.grp_Raktarkeszlet.Location = New System.Drawing.Point(8, 112)
        Me.grp_Raktarkeszlet.Name = "grp_Raktarkeszlet"
        Me.grp_Raktarkeszlet.Size = New System.Drawing.Size(424, 88)
        Me.grp_Raktarkeszlet.TabIndex = 54
        Me.grp_Raktarkeszlet.TabStop = False
        Me.grp_Raktarkeszlet.Text = "Raktárkészlet kezelése"
        '
        'lbl_Kerdes
        '
        Me.lbl_Kerdes.Location = New System.Drawing.Point(8, 312)
        Me.lbl_Kerdes.Name = "lbl_Kerdes"
        Me.lbl_Kerdes.Size = New System.Drawing.Size(424, 16)
        Me.lbl_Kerdes.TabIndex = 55
        Me.lbl_Kerdes.Text = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Controls.Add(Me.lbl_Osszeg)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 80)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Összeg"
        '
        'lbl_Osszeg
        '
        Me.lbl_Osszeg.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Osszeg.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Osszeg.Name = "lbl_Osszeg"
        Me.lbl_Osszeg.Size = New System.Drawing.Size(304, 40)
        Me.lbl_Osszeg.TabIndex = 0
        Me.lbl_Osszeg.Text = "0"
        Me.lbl_Osszeg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Penznem
        '
        Me.lbl_Penznem.Font = New System.Drawing.Font("Consolas", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Penznem.Location = New System.Drawing.Point(328, 24)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        Me.lbl_Penznem.Size = New System.Drawing.Size(80, 40)
        Me.lbl_Penznem.TabIndex = 1
        Me.lbl_Penznem.Text = "HUF"
        Me.lbl_Penznem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm_VJ_UjVeteliJegyRogzitese_Rogzit
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(441, 434)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_Kerdes)
        Me.Controls.Add(Me.grp_Raktarkeszlet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.grp_Hazipenztar)
        Me.Name = "frm_VJ_UjVeteliJegyRogzitese_Rogzit"
        Me.Text = "frm_VJ_UjVeteliJegyRogzitese_Rogzit"
        Me.grp_Hazipenztar.ResumeLayout(False)
        Me.grp_Hazipenztar.PerformLayout()
        Me.grp_Raktarkeszlet.ResumeLayout(False)
        Me.grp_Raktarkeszlet.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Hazipenztar As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents chk_BevetelezesRaktarra As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Raktar As System.Windows.Forms.ComboBox
    Friend WithEvents chk_KifizetesPenztarbol As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_HaziPenztar As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Raktarkeszlet As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kerdes As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Penznem As System.Windows.Forms.Label
    Friend WithEvents lbl_Osszeg As System.Windows.Forms.Label
End Class
