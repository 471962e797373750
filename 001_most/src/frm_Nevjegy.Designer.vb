<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Nevjegy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Nevjegy))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Tulaj = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grd_Modulok = New System.Windows.Forms.DataGridView()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.lnk_Rendeles = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnk_WinVer = New System.Windows.Forms.LinkLabel()
        Me.lbl_CR = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_AdatbazisMotorVerzioSzama = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_AdatbazisKonnektor = New System.Windows.Forms.TextBox()
        Me.txt_Utvonal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_NavOnlineSzamla = New System.Windows.Forms.TextBox()
        Me.lbl_NavOnlineSzamla = New System.Windows.Forms.Label()
        Me.txt_Demo = New System.Windows.Forms.TextBox()
        Me.lbl_Meret = New System.Windows.Forms.Label()
        Me.txt_ComputerName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Modulok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(450, 655)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(450, 609)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 468)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Felhasználó:"
        '
        'txt_Tulaj
        '
        Me.txt_Tulaj.Location = New System.Drawing.Point(19, 484)
        Me.txt_Tulaj.Multiline = True
        Me.txt_Tulaj.Name = "txt_Tulaj"
        Me.txt_Tulaj.ReadOnly = True
        Me.txt_Tulaj.Size = New System.Drawing.Size(560, 88)
        Me.txt_Tulaj.TabIndex = 5
        Me.txt_Tulaj.TabStop = False
        Me.txt_Tulaj.Text = "felhasználó neve kft" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "település" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cím" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "irszám" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ország"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Telepített modulok:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 625)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Gyártó weboldalának megtekintése.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 50
        '
        'grd_Modulok
        '
        Me.grd_Modulok.AllowUserToAddRows = False
        Me.grd_Modulok.AllowUserToDeleteRows = False
        Me.grd_Modulok.AllowUserToResizeColumns = False
        Me.grd_Modulok.AllowUserToResizeRows = False
        Me.grd_Modulok.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd_Modulok.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grd_Modulok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_Modulok.Location = New System.Drawing.Point(19, 118)
        Me.grd_Modulok.Name = "grd_Modulok"
        Me.grd_Modulok.ReadOnly = True
        Me.grd_Modulok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd_Modulok.Size = New System.Drawing.Size(560, 104)
        Me.grd_Modulok.TabIndex = 2
        Me.grd_Modulok.TabStop = False
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'lnk_Rendeles
        '
        Me.lnk_Rendeles.AutoSize = True
        Me.lnk_Rendeles.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Rendeles.Location = New System.Drawing.Point(16, 225)
        Me.lnk_Rendeles.Name = "lnk_Rendeles"
        Me.lnk_Rendeles.Size = New System.Drawing.Size(145, 13)
        Me.lnk_Rendeles.TabIndex = 3
        Me.lnk_Rendeles.TabStop = True
        Me.lnk_Rendeles.Text = "További modulok beszerzése"
        '
        'lnk_WinVer
        '
        Me.lnk_WinVer.AutoSize = True
        Me.lnk_WinVer.Location = New System.Drawing.Point(16, 592)
        Me.lnk_WinVer.Name = "lnk_WinVer"
        Me.lnk_WinVer.Size = New System.Drawing.Size(142, 13)
        Me.lnk_WinVer.TabIndex = 68
        Me.lnk_WinVer.TabStop = True
        Me.lnk_WinVer.Text = "Windows verzió lekérdezése"
        Me.ToolTip1.SetToolTip(Me.lnk_WinVer, "Megjeleníti a futo Windows adatlapját (winver)")
        '
        'lbl_CR
        '
        Me.lbl_CR.BackColor = System.Drawing.Color.Transparent
        Me.lbl_CR.Location = New System.Drawing.Point(16, 14)
        Me.lbl_CR.Name = "lbl_CR"
        Me.lbl_CR.Size = New System.Drawing.Size(552, 84)
        Me.lbl_CR.TabIndex = 1
        Me.lbl_CR.Text = "ZaldaVik MOST 1.1.1.1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 254)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Adatbázis motor:"
        '
        'txt_AdatbazisMotorVerzioSzama
        '
        Me.txt_AdatbazisMotorVerzioSzama.Location = New System.Drawing.Point(19, 270)
        Me.txt_AdatbazisMotorVerzioSzama.Name = "txt_AdatbazisMotorVerzioSzama"
        Me.txt_AdatbazisMotorVerzioSzama.ReadOnly = True
        Me.txt_AdatbazisMotorVerzioSzama.Size = New System.Drawing.Size(560, 20)
        Me.txt_AdatbazisMotorVerzioSzama.TabIndex = 4
        Me.txt_AdatbazisMotorVerzioSzama.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 293)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 13)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Adatbázis konnektor:"
        '
        'txt_AdatbazisKonnektor
        '
        Me.txt_AdatbazisKonnektor.Location = New System.Drawing.Point(19, 309)
        Me.txt_AdatbazisKonnektor.Name = "txt_AdatbazisKonnektor"
        Me.txt_AdatbazisKonnektor.ReadOnly = True
        Me.txt_AdatbazisKonnektor.Size = New System.Drawing.Size(560, 20)
        Me.txt_AdatbazisKonnektor.TabIndex = 58
        Me.txt_AdatbazisKonnektor.TabStop = False
        '
        'txt_Utvonal
        '
        Me.txt_Utvonal.Location = New System.Drawing.Point(19, 387)
        Me.txt_Utvonal.Name = "txt_Utvonal"
        Me.txt_Utvonal.ReadOnly = True
        Me.txt_Utvonal.Size = New System.Drawing.Size(560, 20)
        Me.txt_Utvonal.TabIndex = 60
        Me.txt_Utvonal.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 371)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Útvonal:"
        '
        'txt_NavOnlineSzamla
        '
        Me.txt_NavOnlineSzamla.Location = New System.Drawing.Point(19, 348)
        Me.txt_NavOnlineSzamla.Name = "txt_NavOnlineSzamla"
        Me.txt_NavOnlineSzamla.ReadOnly = True
        Me.txt_NavOnlineSzamla.Size = New System.Drawing.Size(560, 20)
        Me.txt_NavOnlineSzamla.TabIndex = 62
        Me.txt_NavOnlineSzamla.TabStop = False
        '
        'lbl_NavOnlineSzamla
        '
        Me.lbl_NavOnlineSzamla.AutoSize = True
        Me.lbl_NavOnlineSzamla.BackColor = System.Drawing.Color.Transparent
        Me.lbl_NavOnlineSzamla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_NavOnlineSzamla.Location = New System.Drawing.Point(16, 332)
        Me.lbl_NavOnlineSzamla.Name = "lbl_NavOnlineSzamla"
        Me.lbl_NavOnlineSzamla.Size = New System.Drawing.Size(163, 13)
        Me.lbl_NavOnlineSzamla.TabIndex = 61
        Me.lbl_NavOnlineSzamla.Text = "NAV Online Számla illesztő:"
        '
        'txt_Demo
        '
        Me.txt_Demo.Location = New System.Drawing.Point(291, 148)
        Me.txt_Demo.Multiline = True
        Me.txt_Demo.Name = "txt_Demo"
        Me.txt_Demo.ReadOnly = True
        Me.txt_Demo.Size = New System.Drawing.Size(100, 46)
        Me.txt_Demo.TabIndex = 63
        Me.txt_Demo.Visible = False
        '
        'lbl_Meret
        '
        Me.lbl_Meret.Location = New System.Drawing.Point(291, 254)
        Me.lbl_Meret.Name = "lbl_Meret"
        Me.lbl_Meret.Size = New System.Drawing.Size(288, 17)
        Me.lbl_Meret.TabIndex = 64
        Me.lbl_Meret.Text = "Adatbázis mérete: ? MB"
        Me.lbl_Meret.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_ComputerName
        '
        Me.txt_ComputerName.Location = New System.Drawing.Point(19, 426)
        Me.txt_ComputerName.Name = "txt_ComputerName"
        Me.txt_ComputerName.ReadOnly = True
        Me.txt_ComputerName.Size = New System.Drawing.Size(560, 20)
        Me.txt_ComputerName.TabIndex = 66
        Me.txt_ComputerName.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 410)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Ezen számítógép neve:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(168, 592)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(109, 13)
        Me.LinkLabel1.TabIndex = 69
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Adat könyvtár nyitása"
        '
        'frm_Nevjegy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(593, 680)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lnk_WinVer)
        Me.Controls.Add(Me.txt_ComputerName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Demo)
        Me.Controls.Add(Me.txt_NavOnlineSzamla)
        Me.Controls.Add(Me.lbl_NavOnlineSzamla)
        Me.Controls.Add(Me.txt_Utvonal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_AdatbazisKonnektor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_AdatbazisMotorVerzioSzama)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl_CR)
        Me.Controls.Add(Me.lnk_Rendeles)
        Me.Controls.Add(Me.grd_Modulok)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_Tulaj)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Meret)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Nevjegy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Névjegy"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Modulok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents cmd_Megsem As Windows.Forms.Button
    Friend WithEvents ImageList1 As Windows.Forms.ImageList
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents txt_Tulaj As Windows.Forms.TextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents PictureBox1 As Windows.Forms.PictureBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents grd_Modulok As Windows.Forms.DataGridView
    Friend WithEvents tmr_Load As Windows.Forms.Timer
    Friend WithEvents lnk_Rendeles As Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents lbl_CR As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents txt_AdatbazisMotorVerzioSzama As Windows.Forms.TextBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents txt_AdatbazisKonnektor As Windows.Forms.TextBox
    Friend WithEvents txt_Utvonal As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents txt_NavOnlineSzamla As Windows.Forms.TextBox
    Friend WithEvents lbl_NavOnlineSzamla As Windows.Forms.Label
    Friend WithEvents txt_Demo As Windows.Forms.TextBox
    Friend WithEvents lbl_Meret As Windows.Forms.Label
    Friend WithEvents txt_ComputerName As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents lnk_WinVer As Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As Windows.Forms.LinkLabel
End Class
