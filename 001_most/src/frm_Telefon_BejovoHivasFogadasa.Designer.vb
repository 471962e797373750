<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Telefon_BejovoHivasFogadasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Telefon_BejovoHivasFogadasa))
        Me.cmd_Elutasit = New System.Windows.Forms.Button()
        Me.cmd_Fogad = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_ElerhetoMunkatarsak = New System.Windows.Forms.TextBox()
        Me.lbl_SzabadMunkatarsakSzama = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Kapocsolta = New System.Windows.Forms.TextBox()
        Me.txt_UtolsoFeljegyzes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_Ugyfelertek = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_ElozoKapcsolat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Hivoneve = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Hivotelefonszama = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tmr_Csenget = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Elutasit
        '
        Me.cmd_Elutasit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Elutasit.BackColor = System.Drawing.Color.Red
        Me.cmd_Elutasit.Enabled = False
        Me.cmd_Elutasit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Elutasit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Elutasit.ForeColor = System.Drawing.Color.White
        Me.cmd_Elutasit.Image = CType(resources.GetObject("cmd_Elutasit.Image"), System.Drawing.Image)
        Me.cmd_Elutasit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Elutasit.Location = New System.Drawing.Point(291, 482)
        Me.cmd_Elutasit.Name = "cmd_Elutasit"
        Me.cmd_Elutasit.Padding = New System.Windows.Forms.Padding(10)
        Me.cmd_Elutasit.Size = New System.Drawing.Size(142, 88)
        Me.cmd_Elutasit.TabIndex = 3
        Me.cmd_Elutasit.Text = "Elutasít"
        Me.cmd_Elutasit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Elutasit.UseVisualStyleBackColor = False
        '
        'cmd_Fogad
        '
        Me.cmd_Fogad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Fogad.BackColor = System.Drawing.Color.LimeGreen
        Me.cmd_Fogad.Enabled = False
        Me.cmd_Fogad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Fogad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmd_Fogad.ForeColor = System.Drawing.Color.White
        Me.cmd_Fogad.Image = CType(resources.GetObject("cmd_Fogad.Image"), System.Drawing.Image)
        Me.cmd_Fogad.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Fogad.Location = New System.Drawing.Point(439, 482)
        Me.cmd_Fogad.Name = "cmd_Fogad"
        Me.cmd_Fogad.Padding = New System.Windows.Forms.Padding(10)
        Me.cmd_Fogad.Size = New System.Drawing.Size(142, 88)
        Me.cmd_Fogad.TabIndex = 2
        Me.cmd_Fogad.Text = "Fogad"
        Me.cmd_Fogad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Fogad.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_ElerhetoMunkatarsak)
        Me.GroupBox1.Controls.Add(Me.lbl_SzabadMunkatarsakSzama)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_Kapocsolta)
        Me.GroupBox1.Controls.Add(Me.txt_UtolsoFeljegyzes)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_Ugyfelertek)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_ElozoKapcsolat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_Hivoneve)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Hivotelefonszama)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(564, 455)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'txt_ElerhetoMunkatarsak
        '
        Me.txt_ElerhetoMunkatarsak.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ElerhetoMunkatarsak.Location = New System.Drawing.Point(27, 357)
        Me.txt_ElerhetoMunkatarsak.Multiline = True
        Me.txt_ElerhetoMunkatarsak.Name = "txt_ElerhetoMunkatarsak"
        Me.txt_ElerhetoMunkatarsak.ReadOnly = True
        Me.txt_ElerhetoMunkatarsak.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_ElerhetoMunkatarsak.Size = New System.Drawing.Size(508, 79)
        Me.txt_ElerhetoMunkatarsak.TabIndex = 20
        '
        'lbl_SzabadMunkatarsakSzama
        '
        Me.lbl_SzabadMunkatarsakSzama.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_SzabadMunkatarsakSzama.Location = New System.Drawing.Point(304, 340)
        Me.lbl_SzabadMunkatarsakSzama.Name = "lbl_SzabadMunkatarsakSzama"
        Me.lbl_SzabadMunkatarsakSzama.Size = New System.Drawing.Size(231, 14)
        Me.lbl_SzabadMunkatarsakSzama.TabIndex = 19
        Me.lbl_SzabadMunkatarsakSzama.Text = "Száma: 0"
        Me.lbl_SzabadMunkatarsakSzama.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(27, 340)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(220, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Elérhető munkatársak:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(424, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Kapcsolta:"
        '
        'txt_Kapocsolta
        '
        Me.txt_Kapocsolta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Kapocsolta.BackColor = System.Drawing.SystemColors.Control
        Me.txt_Kapocsolta.Location = New System.Drawing.Point(427, 86)
        Me.txt_Kapocsolta.Name = "txt_Kapocsolta"
        Me.txt_Kapocsolta.ReadOnly = True
        Me.txt_Kapocsolta.Size = New System.Drawing.Size(108, 20)
        Me.txt_Kapocsolta.TabIndex = 15
        '
        'txt_UtolsoFeljegyzes
        '
        Me.txt_UtolsoFeljegyzes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_UtolsoFeljegyzes.Location = New System.Drawing.Point(27, 280)
        Me.txt_UtolsoFeljegyzes.Multiline = True
        Me.txt_UtolsoFeljegyzes.Name = "txt_UtolsoFeljegyzes"
        Me.txt_UtolsoFeljegyzes.ReadOnly = True
        Me.txt_UtolsoFeljegyzes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_UtolsoFeljegyzes.Size = New System.Drawing.Size(508, 48)
        Me.txt_UtolsoFeljegyzes.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Utolsó feljegyzés:"
        '
        'txt_Ugyfelertek
        '
        Me.txt_Ugyfelertek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Ugyfelertek.BackColor = System.Drawing.SystemColors.Control
        Me.txt_Ugyfelertek.Location = New System.Drawing.Point(27, 184)
        Me.txt_Ugyfelertek.Name = "txt_Ugyfelertek"
        Me.txt_Ugyfelertek.ReadOnly = True
        Me.txt_Ugyfelertek.Size = New System.Drawing.Size(508, 20)
        Me.txt_Ugyfelertek.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(223, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Ügyfélérték, elmúlt 2 éves időszak nettó HUF:"
        '
        'txt_ElozoKapcsolat
        '
        Me.txt_ElozoKapcsolat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ElozoKapcsolat.BackColor = System.Drawing.SystemColors.Control
        Me.txt_ElozoKapcsolat.Location = New System.Drawing.Point(28, 232)
        Me.txt_ElozoKapcsolat.Name = "txt_ElozoKapcsolat"
        Me.txt_ElozoKapcsolat.ReadOnly = True
        Me.txt_ElozoKapcsolat.Size = New System.Drawing.Size(508, 20)
        Me.txt_ElozoKapcsolat.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(213, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Előző kapcsolat adatai telefonszám alapján:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Bejövő hívás folyamatban..."
        '
        'txt_Hivoneve
        '
        Me.txt_Hivoneve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Hivoneve.BackColor = System.Drawing.SystemColors.Control
        Me.txt_Hivoneve.Location = New System.Drawing.Point(27, 134)
        Me.txt_Hivoneve.Name = "txt_Hivoneve"
        Me.txt_Hivoneve.ReadOnly = True
        Me.txt_Hivoneve.Size = New System.Drawing.Size(508, 20)
        Me.txt_Hivoneve.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Neve, ha ismert ügyfél:"
        '
        'txt_Hivotelefonszama
        '
        Me.txt_Hivotelefonszama.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Hivotelefonszama.BackColor = System.Drawing.SystemColors.Control
        Me.txt_Hivotelefonszama.Location = New System.Drawing.Point(27, 86)
        Me.txt_Hivotelefonszama.Name = "txt_Hivotelefonszama"
        Me.txt_Hivotelefonszama.ReadOnly = True
        Me.txt_Hivotelefonszama.Size = New System.Drawing.Size(394, 20)
        Me.txt_Hivotelefonszama.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Hívó telefonszáma:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 522)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 583)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(588, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tmr_Csenget
        '
        Me.tmr_Csenget.Interval = 5000
        '
        'frm_Telefon_BejovoHivasFogadasa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 605)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmd_Fogad)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Elutasit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Telefon_BejovoHivasFogadasa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MOST- Bejövő hívás kezelése"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Elutasit As System.Windows.Forms.Button
    Friend WithEvents cmd_Fogad As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Hivoneve As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Hivotelefonszama As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tmr_Csenget As System.Windows.Forms.Timer
    Friend WithEvents txt_Ugyfelertek As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_ElozoKapcsolat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_UtolsoFeljegyzes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_Kapocsolta As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_ElerhetoMunkatarsak As TextBox
    Friend WithEvents lbl_SzabadMunkatarsakSzama As Label
End Class
