<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_tmp_hibaseszamlakalairasa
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmd_Start = New System.Windows.Forms.Button()
        Me.cmd_Stop = New System.Windows.Forms.Button()
        Me.cmd_Alair = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Feltolt = New System.Windows.Forms.Button()
        Me.txt_Vizsgaltnap = New System.Windows.Forms.TextBox()
        Me.txt_AlairtSzamlakSzama = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmd_Backup = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(40, 152)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1261, 433)
        Me.TextBox1.TabIndex = 0
        '
        'cmd_Start
        '
        Me.cmd_Start.Location = New System.Drawing.Point(40, 40)
        Me.cmd_Start.Name = "cmd_Start"
        Me.cmd_Start.Size = New System.Drawing.Size(176, 56)
        Me.cmd_Start.TabIndex = 1
        Me.cmd_Start.Text = "Start"
        Me.cmd_Start.UseVisualStyleBackColor = True
        '
        'cmd_Stop
        '
        Me.cmd_Stop.Location = New System.Drawing.Point(232, 40)
        Me.cmd_Stop.Name = "cmd_Stop"
        Me.cmd_Stop.Size = New System.Drawing.Size(176, 56)
        Me.cmd_Stop.TabIndex = 2
        Me.cmd_Stop.Text = "Stop"
        Me.cmd_Stop.UseVisualStyleBackColor = True
        '
        'cmd_Alair
        '
        Me.cmd_Alair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Alair.Location = New System.Drawing.Point(40, 617)
        Me.cmd_Alair.Name = "cmd_Alair"
        Me.cmd_Alair.Size = New System.Drawing.Size(176, 56)
        Me.cmd_Alair.TabIndex = 3
        Me.cmd_Alair.Text = "Alair"
        Me.ToolTip1.SetToolTip(Me.cmd_Alair, "A D:\TMP\HIBASESZAMLAK\ mappában lévő számlák aláírása.")
        Me.cmd_Alair.UseVisualStyleBackColor = True
        '
        'cmd_Feltolt
        '
        Me.cmd_Feltolt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Feltolt.Location = New System.Drawing.Point(232, 617)
        Me.cmd_Feltolt.Name = "cmd_Feltolt"
        Me.cmd_Feltolt.Size = New System.Drawing.Size(176, 56)
        Me.cmd_Feltolt.TabIndex = 4
        Me.cmd_Feltolt.Text = "Feltölt"
        Me.ToolTip1.SetToolTip(Me.cmd_Feltolt, "A felhőből visszamásolt és aláírt számlákat feltölti a szerverre ID alapján fájl " &
        "névből..")
        Me.cmd_Feltolt.UseVisualStyleBackColor = True
        '
        'txt_Vizsgaltnap
        '
        Me.txt_Vizsgaltnap.Location = New System.Drawing.Point(40, 112)
        Me.txt_Vizsgaltnap.Name = "txt_Vizsgaltnap"
        Me.txt_Vizsgaltnap.ReadOnly = True
        Me.txt_Vizsgaltnap.Size = New System.Drawing.Size(176, 20)
        Me.txt_Vizsgaltnap.TabIndex = 5
        '
        'txt_AlairtSzamlakSzama
        '
        Me.txt_AlairtSzamlakSzama.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AlairtSzamlakSzama.Location = New System.Drawing.Point(1125, 112)
        Me.txt_AlairtSzamlakSzama.Name = "txt_AlairtSzamlakSzama"
        Me.txt_AlairtSzamlakSzama.ReadOnly = True
        Me.txt_AlairtSzamlakSzama.Size = New System.Drawing.Size(176, 20)
        Me.txt_AlairtSzamlakSzama.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1125, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Aláírt számlák száma:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(432, 617)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(869, 56)
        Me.ProgressBar1.TabIndex = 8
        '
        'cmd_Backup
        '
        Me.cmd_Backup.Location = New System.Drawing.Point(528, 40)
        Me.cmd_Backup.Name = "cmd_Backup"
        Me.cmd_Backup.Size = New System.Drawing.Size(176, 56)
        Me.cmd_Backup.TabIndex = 9
        Me.cmd_Backup.Text = "Összes számla ment"
        Me.cmd_Backup.UseVisualStyleBackColor = True
        '
        'frm_tmp_hibaseszamlakalairasa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1339, 692)
        Me.Controls.Add(Me.cmd_Backup)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_AlairtSzamlakSzama)
        Me.Controls.Add(Me.txt_Vizsgaltnap)
        Me.Controls.Add(Me.cmd_Feltolt)
        Me.Controls.Add(Me.cmd_Alair)
        Me.Controls.Add(Me.cmd_Stop)
        Me.Controls.Add(Me.cmd_Start)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "frm_tmp_hibaseszamlakalairasa"
        Me.Text = "frm_tmp_hibaseszamlakalairasa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents cmd_Start As Button
    Friend WithEvents cmd_Stop As Button
    Friend WithEvents cmd_Alair As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_Feltolt As Button
    Friend WithEvents txt_Vizsgaltnap As TextBox
    Friend WithEvents txt_AlairtSzamlakSzama As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents cmd_Backup As Button
End Class
