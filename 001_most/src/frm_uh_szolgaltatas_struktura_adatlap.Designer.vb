<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_uh_szolgaltatas_struktura_adatlap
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_UjGyokerElem = New System.Windows.Forms.CheckBox()
        Me.chk_Aktiv = New System.Windows.Forms.CheckBox()
        Me.txt_SzolgaltatasMegjegyzes = New System.Windows.Forms.TextBox()
        Me.lbl_SzolgaltatasMegjegyzes = New System.Windows.Forms.Label()
        Me.txt_SzolgaltatasLeiras = New System.Windows.Forms.TextBox()
        Me.lbl_SzolgaltatasLeiras = New System.Windows.Forms.Label()
        Me.txt_SzolgaltatasKategoria = New System.Windows.Forms.TextBox()
        Me.lbl_SzolgaltatasKategoria = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_Suly = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Suly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.nud_Suly)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chk_UjGyokerElem)
        Me.GroupBox1.Controls.Add(Me.chk_Aktiv)
        Me.GroupBox1.Controls.Add(Me.txt_SzolgaltatasMegjegyzes)
        Me.GroupBox1.Controls.Add(Me.lbl_SzolgaltatasMegjegyzes)
        Me.GroupBox1.Controls.Add(Me.txt_SzolgaltatasLeiras)
        Me.GroupBox1.Controls.Add(Me.lbl_SzolgaltatasLeiras)
        Me.GroupBox1.Controls.Add(Me.txt_SzolgaltatasKategoria)
        Me.GroupBox1.Controls.Add(Me.lbl_SzolgaltatasKategoria)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(482, 415)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'chk_UjGyokerElem
        '
        Me.chk_UjGyokerElem.AutoSize = True
        Me.chk_UjGyokerElem.Location = New System.Drawing.Point(22, 34)
        Me.chk_UjGyokerElem.Name = "chk_UjGyokerElem"
        Me.chk_UjGyokerElem.Size = New System.Drawing.Size(221, 17)
        Me.chk_UjGyokerElem.TabIndex = 7
        Me.chk_UjGyokerElem.Text = "Új legfelsőbb szintű kategória létrehozása"
        Me.chk_UjGyokerElem.UseVisualStyleBackColor = True
        '
        'chk_Aktiv
        '
        Me.chk_Aktiv.AutoSize = True
        Me.chk_Aktiv.Checked = True
        Me.chk_Aktiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Aktiv.Location = New System.Drawing.Point(22, 377)
        Me.chk_Aktiv.Name = "chk_Aktiv"
        Me.chk_Aktiv.Size = New System.Drawing.Size(52, 17)
        Me.chk_Aktiv.TabIndex = 6
        Me.chk_Aktiv.Text = "Aktív"
        Me.chk_Aktiv.UseVisualStyleBackColor = True
        '
        'txt_SzolgaltatasMegjegyzes
        '
        Me.txt_SzolgaltatasMegjegyzes.Location = New System.Drawing.Point(22, 294)
        Me.txt_SzolgaltatasMegjegyzes.MaxLength = 250
        Me.txt_SzolgaltatasMegjegyzes.Multiline = True
        Me.txt_SzolgaltatasMegjegyzes.Name = "txt_SzolgaltatasMegjegyzes"
        Me.txt_SzolgaltatasMegjegyzes.Size = New System.Drawing.Size(431, 77)
        Me.txt_SzolgaltatasMegjegyzes.TabIndex = 5
        '
        'lbl_SzolgaltatasMegjegyzes
        '
        Me.lbl_SzolgaltatasMegjegyzes.AutoSize = True
        Me.lbl_SzolgaltatasMegjegyzes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SzolgaltatasMegjegyzes.Location = New System.Drawing.Point(19, 278)
        Me.lbl_SzolgaltatasMegjegyzes.Name = "lbl_SzolgaltatasMegjegyzes"
        Me.lbl_SzolgaltatasMegjegyzes.Size = New System.Drawing.Size(125, 13)
        Me.lbl_SzolgaltatasMegjegyzes.TabIndex = 4
        Me.lbl_SzolgaltatasMegjegyzes.Text = "Szolgáltatás megjegyzés:"
        '
        'txt_SzolgaltatasLeiras
        '
        Me.txt_SzolgaltatasLeiras.Location = New System.Drawing.Point(22, 188)
        Me.txt_SzolgaltatasLeiras.MaxLength = 250
        Me.txt_SzolgaltatasLeiras.Multiline = True
        Me.txt_SzolgaltatasLeiras.Name = "txt_SzolgaltatasLeiras"
        Me.txt_SzolgaltatasLeiras.Size = New System.Drawing.Size(431, 77)
        Me.txt_SzolgaltatasLeiras.TabIndex = 3
        '
        'lbl_SzolgaltatasLeiras
        '
        Me.lbl_SzolgaltatasLeiras.AutoSize = True
        Me.lbl_SzolgaltatasLeiras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SzolgaltatasLeiras.Location = New System.Drawing.Point(19, 172)
        Me.lbl_SzolgaltatasLeiras.Name = "lbl_SzolgaltatasLeiras"
        Me.lbl_SzolgaltatasLeiras.Size = New System.Drawing.Size(96, 13)
        Me.lbl_SzolgaltatasLeiras.TabIndex = 2
        Me.lbl_SzolgaltatasLeiras.Text = "Szolgáltatás leírás:"
        '
        'txt_SzolgaltatasKategoria
        '
        Me.txt_SzolgaltatasKategoria.Location = New System.Drawing.Point(22, 80)
        Me.txt_SzolgaltatasKategoria.MaxLength = 50
        Me.txt_SzolgaltatasKategoria.Name = "txt_SzolgaltatasKategoria"
        Me.txt_SzolgaltatasKategoria.Size = New System.Drawing.Size(431, 20)
        Me.txt_SzolgaltatasKategoria.TabIndex = 1
        '
        'lbl_SzolgaltatasKategoria
        '
        Me.lbl_SzolgaltatasKategoria.AutoSize = True
        Me.lbl_SzolgaltatasKategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SzolgaltatasKategoria.Location = New System.Drawing.Point(19, 64)
        Me.lbl_SzolgaltatasKategoria.Name = "lbl_SzolgaltatasKategoria"
        Me.lbl_SzolgaltatasKategoria.Size = New System.Drawing.Size(137, 13)
        Me.lbl_SzolgaltatasKategoria.TabIndex = 0
        Me.lbl_SzolgaltatasKategoria.Text = "Szolgáltatás kategória:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(229, 498)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(365, 498)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "ENTER"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(229, 450)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(365, 450)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 27
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Súly:"
        '
        'nud_Suly
        '
        Me.nud_Suly.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nud_Suly.Location = New System.Drawing.Point(22, 129)
        Me.nud_Suly.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_Suly.Name = "nud_Suly"
        Me.nud_Suly.Size = New System.Drawing.Size(431, 20)
        Me.nud_Suly.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.nud_Suly, "Megjelenítés sorrendje, a könnyebb elemek felül, a nehezebbek alul lesznek megjel" &
        "enítve.")
        '
        'frm_uh_szolgaltatas_struktura_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(506, 526)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_uh_szolgaltatas_struktura_adatlap"
        Me.Text = "frm_uh_szolgaltatas_struktura_adatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Suly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_SzolgaltatasKategoria As TextBox
    Friend WithEvents lbl_SzolgaltatasKategoria As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents txt_SzolgaltatasMegjegyzes As TextBox
    Friend WithEvents lbl_SzolgaltatasMegjegyzes As Label
    Friend WithEvents txt_SzolgaltatasLeiras As TextBox
    Friend WithEvents lbl_SzolgaltatasLeiras As Label
    Friend WithEvents chk_Aktiv As CheckBox
    Friend WithEvents chk_UjGyokerElem As CheckBox
    Friend WithEvents nud_Suly As NumericUpDown
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
End Class
