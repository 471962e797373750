<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_EgyediMezokKezelese_Adatlap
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chk_BizonylatonKinyomtatni = New System.Windows.Forms.CheckBox()
        Me.txt_FelsorolasErtekei = New System.Windows.Forms.TextBox()
        Me.lbl_FelsorolasErtekei = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk_Egyedi = New System.Windows.Forms.CheckBox()
        Me.cmb_AdatTipus = New System.Windows.Forms.ComboBox()
        Me.chk_Kotelezo = New System.Windows.Forms.CheckBox()
        Me.txt_Megjegyzes = New System.Windows.Forms.TextBox()
        Me.lbl_Megjegyzes = New System.Windows.Forms.Label()
        Me.txt_Elnevezes = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(466, 479)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chk_BizonylatonKinyomtatni)
        Me.TabPage1.Controls.Add(Me.txt_FelsorolasErtekei)
        Me.TabPage1.Controls.Add(Me.lbl_FelsorolasErtekei)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.chk_Egyedi)
        Me.TabPage1.Controls.Add(Me.cmb_AdatTipus)
        Me.TabPage1.Controls.Add(Me.chk_Kotelezo)
        Me.TabPage1.Controls.Add(Me.txt_Megjegyzes)
        Me.TabPage1.Controls.Add(Me.lbl_Megjegyzes)
        Me.TabPage1.Controls.Add(Me.txt_Elnevezes)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(458, 453)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chk_BizonylatonKinyomtatni
        '
        Me.chk_BizonylatonKinyomtatni.AutoSize = True
        Me.chk_BizonylatonKinyomtatni.Location = New System.Drawing.Point(21, 410)
        Me.chk_BizonylatonKinyomtatni.Name = "chk_BizonylatonKinyomtatni"
        Me.chk_BizonylatonKinyomtatni.Size = New System.Drawing.Size(174, 17)
        Me.chk_BizonylatonKinyomtatni.TabIndex = 15
        Me.chk_BizonylatonKinyomtatni.Text = "Bizonylaton legyen kinyomtatva"
        Me.ToolTip1.SetToolTip(Me.chk_BizonylatonKinyomtatni, "Bizonylat (számla, szállító, stb) nyomtatás esetén az ügyféladatok alatt kinyomta" &
        "tásra kerül ha nem üres.")
        Me.chk_BizonylatonKinyomtatni.UseVisualStyleBackColor = True
        '
        'txt_FelsorolasErtekei
        '
        Me.txt_FelsorolasErtekei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_FelsorolasErtekei.Enabled = False
        Me.txt_FelsorolasErtekei.Location = New System.Drawing.Point(21, 302)
        Me.txt_FelsorolasErtekei.Multiline = True
        Me.txt_FelsorolasErtekei.Name = "txt_FelsorolasErtekei"
        Me.txt_FelsorolasErtekei.Size = New System.Drawing.Size(417, 84)
        Me.txt_FelsorolasErtekei.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txt_FelsorolasErtekei, "Egy sorban egy értléket, például: Igen és új sorban Nem.")
        '
        'lbl_FelsorolasErtekei
        '
        Me.lbl_FelsorolasErtekei.AutoSize = True
        Me.lbl_FelsorolasErtekei.Enabled = False
        Me.lbl_FelsorolasErtekei.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_FelsorolasErtekei.Location = New System.Drawing.Point(18, 286)
        Me.lbl_FelsorolasErtekei.Name = "lbl_FelsorolasErtekei"
        Me.lbl_FelsorolasErtekei.Size = New System.Drawing.Size(111, 13)
        Me.lbl_FelsorolasErtekei.TabIndex = 13
        Me.lbl_FelsorolasErtekei.Text = "Felsorolás értékei:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 233)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Adat típusa"
        '
        'chk_Egyedi
        '
        Me.chk_Egyedi.AutoSize = True
        Me.chk_Egyedi.Location = New System.Drawing.Point(21, 204)
        Me.chk_Egyedi.Name = "chk_Egyedi"
        Me.chk_Egyedi.Size = New System.Drawing.Size(58, 17)
        Me.chk_Egyedi.TabIndex = 9
        Me.chk_Egyedi.Text = "Egyedi"
        Me.ToolTip1.SetToolTip(Me.chk_Egyedi, "Megadása esetén ellenőrzi a program, hogy volt e már ilyen. ")
        Me.chk_Egyedi.UseVisualStyleBackColor = True
        '
        'cmb_AdatTipus
        '
        Me.cmb_AdatTipus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AdatTipus.FormattingEnabled = True
        Me.cmb_AdatTipus.Location = New System.Drawing.Point(21, 249)
        Me.cmb_AdatTipus.Name = "cmb_AdatTipus"
        Me.cmb_AdatTipus.Size = New System.Drawing.Size(417, 21)
        Me.cmb_AdatTipus.TabIndex = 8
        '
        'chk_Kotelezo
        '
        Me.chk_Kotelezo.AutoSize = True
        Me.chk_Kotelezo.Location = New System.Drawing.Point(21, 181)
        Me.chk_Kotelezo.Name = "chk_Kotelezo"
        Me.chk_Kotelezo.Size = New System.Drawing.Size(67, 17)
        Me.chk_Kotelezo.TabIndex = 4
        Me.chk_Kotelezo.Text = "Kötelező"
        Me.ToolTip1.SetToolTip(Me.chk_Kotelezo, "Ha kötelező, akkor nem lehet üres.")
        Me.chk_Kotelezo.UseVisualStyleBackColor = True
        '
        'txt_Megjegyzes
        '
        Me.txt_Megjegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Megjegyzes.Location = New System.Drawing.Point(21, 82)
        Me.txt_Megjegyzes.MaxLength = 200
        Me.txt_Megjegyzes.Multiline = True
        Me.txt_Megjegyzes.Name = "txt_Megjegyzes"
        Me.txt_Megjegyzes.Size = New System.Drawing.Size(417, 84)
        Me.txt_Megjegyzes.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_Megjegyzes, "Rövid leírás, hogy ebben a mezőben milyen adatot tárol.")
        '
        'lbl_Megjegyzes
        '
        Me.lbl_Megjegyzes.AutoSize = True
        Me.lbl_Megjegyzes.Location = New System.Drawing.Point(18, 66)
        Me.lbl_Megjegyzes.Name = "lbl_Megjegyzes"
        Me.lbl_Megjegyzes.Size = New System.Drawing.Size(66, 13)
        Me.lbl_Megjegyzes.TabIndex = 2
        Me.lbl_Megjegyzes.Text = "Megjegyzés:"
        '
        'txt_Elnevezes
        '
        Me.txt_Elnevezes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Elnevezes.Location = New System.Drawing.Point(21, 34)
        Me.txt_Elnevezes.MaxLength = 50
        Me.txt_Elnevezes.Name = "txt_Elnevezes"
        Me.txt_Elnevezes.Size = New System.Drawing.Size(417, 20)
        Me.txt_Elnevezes.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Elnevezes, "Ez a név jelenik meg majd a táblázatokban.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mező elnevezése:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(209, 562)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(345, 562)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(209, 513)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 28
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(345, 514)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 29
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_x_EgyediMezokKezelese_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(490, 591)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_EgyediMezokKezelese_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_x_EgyediMezokKezelese_Adatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents chk_Kotelezo As CheckBox
    Friend WithEvents txt_Megjegyzes As TextBox
    Friend WithEvents lbl_Megjegyzes As Label
    Friend WithEvents txt_Elnevezes As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lbl_FelsorolasErtekei As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents chk_Egyedi As CheckBox
    Friend WithEvents cmb_AdatTipus As ComboBox
    Friend WithEvents txt_FelsorolasErtekei As TextBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents chk_BizonylatonKinyomtatni As CheckBox
End Class
