<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_TablazatNyomtatasa_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_TablazatNyomtatasa_Adatlap))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_MentettBeallitasok = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnk_KijelolesForditasa = New System.Windows.Forms.LinkLabel()
        Me.lnk_OsszesBejelol = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdo_Fekvo = New System.Windows.Forms.RadioButton()
        Me.rdo_Allo = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.cmd_BeallitasMentese = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmb_Sorrend = New System.Windows.Forms.ComboBox()
        Me.lbl_Sorrend = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_Sorrend)
        Me.GroupBox1.Controls.Add(Me.cmb_Sorrend)
        Me.GroupBox1.Controls.Add(Me.cmb_MentettBeallitasok)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lnk_KijelolesForditasa)
        Me.GroupBox1.Controls.Add(Me.lnk_OsszesBejelol)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CheckedListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 600)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'cmb_MentettBeallitasok
        '
        Me.cmb_MentettBeallitasok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_MentettBeallitasok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MentettBeallitasok.FormattingEnabled = True
        Me.cmb_MentettBeallitasok.Location = New System.Drawing.Point(21, 43)
        Me.cmb_MentettBeallitasok.Name = "cmb_MentettBeallitasok"
        Me.cmb_MentettBeallitasok.Size = New System.Drawing.Size(731, 21)
        Me.cmb_MentettBeallitasok.Sorted = True
        Me.cmb_MentettBeallitasok.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Mentett beállítások:"
        '
        'lnk_KijelolesForditasa
        '
        Me.lnk_KijelolesForditasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_KijelolesForditasa.AutoSize = True
        Me.lnk_KijelolesForditasa.Location = New System.Drawing.Point(96, 376)
        Me.lnk_KijelolesForditasa.Name = "lnk_KijelolesForditasa"
        Me.lnk_KijelolesForditasa.Size = New System.Drawing.Size(90, 13)
        Me.lnk_KijelolesForditasa.TabIndex = 5
        Me.lnk_KijelolesForditasa.TabStop = True
        Me.lnk_KijelolesForditasa.Text = "Kijelölés fordítása"
        '
        'lnk_OsszesBejelol
        '
        Me.lnk_OsszesBejelol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnk_OsszesBejelol.AutoSize = True
        Me.lnk_OsszesBejelol.Location = New System.Drawing.Point(16, 376)
        Me.lnk_OsszesBejelol.Name = "lnk_OsszesBejelol"
        Me.lnk_OsszesBejelol.Size = New System.Drawing.Size(74, 13)
        Me.lnk_OsszesBejelol.TabIndex = 4
        Me.lnk_OsszesBejelol.TabStop = True
        Me.lnk_OsszesBejelol.Text = "Összes bejelöl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.rdo_Fekvo)
        Me.GroupBox2.Controls.Add(Me.rdo_Allo)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 488)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(734, 92)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nyomtatás megjelenés"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Tájolás"
        '
        'rdo_Fekvo
        '
        Me.rdo_Fekvo.AutoSize = True
        Me.rdo_Fekvo.Location = New System.Drawing.Point(83, 56)
        Me.rdo_Fekvo.Name = "rdo_Fekvo"
        Me.rdo_Fekvo.Size = New System.Drawing.Size(55, 17)
        Me.rdo_Fekvo.TabIndex = 1
        Me.rdo_Fekvo.Text = "Fekvő"
        Me.rdo_Fekvo.UseVisualStyleBackColor = True
        '
        'rdo_Allo
        '
        Me.rdo_Allo.AutoSize = True
        Me.rdo_Allo.Checked = True
        Me.rdo_Allo.Location = New System.Drawing.Point(32, 56)
        Me.rdo_Allo.Name = "rdo_Allo"
        Me.rdo_Allo.Size = New System.Drawing.Size(42, 17)
        Me.rdo_Allo.TabIndex = 0
        Me.rdo_Allo.TabStop = True
        Me.rdo_Allo.Text = "Álló"
        Me.rdo_Allo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nyomtatandó oszlopok:"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(18, 93)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(734, 274)
        Me.CheckedListBox1.TabIndex = 0
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(320, 631)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Megsem.Size = New System.Drawing.Size(152, 47)
        Me.cmd_Megsem.TabIndex = 28
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Nyomtatás megszakítása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(636, 631)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Rendben.Size = New System.Drawing.Size(152, 47)
        Me.cmd_Rendben.TabIndex = 29
        Me.cmd_Rendben.Text = "Nyomtat"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Előnézet majd nyomtatás.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'cmd_BeallitasMentese
        '
        Me.cmd_BeallitasMentese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_BeallitasMentese.Image = CType(resources.GetObject("cmd_BeallitasMentese.Image"), System.Drawing.Image)
        Me.cmd_BeallitasMentese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_BeallitasMentese.Location = New System.Drawing.Point(478, 631)
        Me.cmd_BeallitasMentese.Name = "cmd_BeallitasMentese"
        Me.cmd_BeallitasMentese.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_BeallitasMentese.Size = New System.Drawing.Size(152, 47)
        Me.cmd_BeallitasMentese.TabIndex = 30
        Me.cmd_BeallitasMentese.Text = "Beállítás mentése"
        Me.cmd_BeallitasMentese.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_BeallitasMentese, "Beállított paraméterek eltárolása.")
        Me.cmd_BeallitasMentese.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmb_Sorrend
        '
        Me.cmb_Sorrend.FormattingEnabled = True
        Me.cmb_Sorrend.Location = New System.Drawing.Point(24, 424)
        Me.cmb_Sorrend.Name = "cmb_Sorrend"
        Me.cmb_Sorrend.Size = New System.Drawing.Size(384, 21)
        Me.cmb_Sorrend.TabIndex = 8
        '
        'lbl_Sorrend
        '
        Me.lbl_Sorrend.AutoSize = True
        Me.lbl_Sorrend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Sorrend.Location = New System.Drawing.Point(24, 408)
        Me.lbl_Sorrend.Name = "lbl_Sorrend"
        Me.lbl_Sorrend.Size = New System.Drawing.Size(55, 13)
        Me.lbl_Sorrend.TabIndex = 9
        Me.lbl_Sorrend.Text = "Sorrend:"
        '
        'frm_x_TablazatNyomtatasa_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(800, 699)
        Me.Controls.Add(Me.cmd_BeallitasMentese)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_x_TablazatNyomtatasa_Adatlap"
        Me.Text = "frm_x_TablazatNyomtatasa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rdo_Fekvo As RadioButton
    Friend WithEvents rdo_Allo As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents lnk_KijelolesForditasa As LinkLabel
    Friend WithEvents lnk_OsszesBejelol As LinkLabel
    Friend WithEvents cmd_BeallitasMentese As Button
    Friend WithEvents cmb_MentettBeallitasok As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl_Sorrend As Label
    Friend WithEvents cmb_Sorrend As ComboBox
End Class
