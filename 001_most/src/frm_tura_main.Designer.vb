<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_tura_main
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
        Me.pnl_Menu = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Raktar = New System.Windows.Forms.ComboBox()
        Me.cmd_KiadasUgyfelnek = New System.Windows.Forms.Button()
        Me.cmd_Keszlet = New System.Windows.Forms.Button()
        Me.cmd_Bizonylatok = New System.Windows.Forms.Button()
        Me.cmd_KozpontiAdatbazis = New System.Windows.Forms.Button()
        Me.cmd_Kilepes = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_Felhasznalo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_Adatbazis = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnl_Menu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Menu
        '
        Me.pnl_Menu.Controls.Add(Me.Label1)
        Me.pnl_Menu.Controls.Add(Me.cmb_Raktar)
        Me.pnl_Menu.Controls.Add(Me.cmd_KiadasUgyfelnek)
        Me.pnl_Menu.Controls.Add(Me.cmd_Keszlet)
        Me.pnl_Menu.Controls.Add(Me.cmd_Bizonylatok)
        Me.pnl_Menu.Controls.Add(Me.cmd_KozpontiAdatbazis)
        Me.pnl_Menu.Controls.Add(Me.cmd_Kilepes)
        Me.pnl_Menu.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Menu.Name = "pnl_Menu"
        Me.pnl_Menu.Size = New System.Drawing.Size(220, 658)
        Me.pnl_Menu.BackColor = System.Drawing.Color.SteelBlue
        Me.pnl_Menu.Dock = System.Windows.Forms.DockStyle.Left
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 13)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Text = "Túra gépkocsi raktára:"
        '
        'cmb_Raktar
        '
        Me.cmb_Raktar.Location = New System.Drawing.Point(12, 28)
        Me.cmb_Raktar.Name = "cmb_Raktar"
        Me.cmb_Raktar.Size = New System.Drawing.Size(196, 21)
        Me.cmb_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Raktar.FormattingEnabled = True
        Me.cmb_Raktar.TabIndex = 0
        '
        'cmd_KiadasUgyfelnek
        '
        Me.cmd_KiadasUgyfelnek.Location = New System.Drawing.Point(12, 72)
        Me.cmd_KiadasUgyfelnek.Name = "cmd_KiadasUgyfelnek"
        Me.cmd_KiadasUgyfelnek.Size = New System.Drawing.Size(196, 56)
        Me.cmd_KiadasUgyfelnek.BackColor = System.Drawing.Color.White
        Me.cmd_KiadasUgyfelnek.TabIndex = 1
        Me.cmd_KiadasUgyfelnek.Text = "Kész bizonylat alapján kiadás ügyfélnek"
        Me.cmd_KiadasUgyfelnek.UseVisualStyleBackColor = False
        Me.ToolTip1.SetToolTip(Me.cmd_KiadasUgyfelnek, "A túrára átvett bizonylatok tételeinek átadása az ügyfélnek; a gépkocsi készlete csökken.")
        '
        'cmd_Keszlet
        '
        Me.cmd_Keszlet.Location = New System.Drawing.Point(12, 136)
        Me.cmd_Keszlet.Name = "cmd_Keszlet"
        Me.cmd_Keszlet.Size = New System.Drawing.Size(196, 56)
        Me.cmd_Keszlet.BackColor = System.Drawing.Color.White
        Me.cmd_Keszlet.TabIndex = 2
        Me.cmd_Keszlet.Text = "Gépkocsi készlete"
        Me.cmd_Keszlet.UseVisualStyleBackColor = False
        '
        'cmd_Bizonylatok
        '
        Me.cmd_Bizonylatok.Location = New System.Drawing.Point(12, 200)
        Me.cmd_Bizonylatok.Name = "cmd_Bizonylatok"
        Me.cmd_Bizonylatok.Size = New System.Drawing.Size(196, 56)
        Me.cmd_Bizonylatok.BackColor = System.Drawing.Color.White
        Me.cmd_Bizonylatok.TabIndex = 3
        Me.cmd_Bizonylatok.Text = "Bizonylatok"
        Me.cmd_Bizonylatok.UseVisualStyleBackColor = False
        '
        'cmd_KozpontiAdatbazis
        '
        Me.cmd_KozpontiAdatbazis.Location = New System.Drawing.Point(12, 280)
        Me.cmd_KozpontiAdatbazis.Name = "cmd_KozpontiAdatbazis"
        Me.cmd_KozpontiAdatbazis.Size = New System.Drawing.Size(196, 40)
        Me.cmd_KozpontiAdatbazis.BackColor = System.Drawing.Color.White
        Me.cmd_KozpontiAdatbazis.TabIndex = 4
        Me.cmd_KozpontiAdatbazis.Text = "Központi adatbázis beállítása"
        Me.cmd_KozpontiAdatbazis.UseVisualStyleBackColor = False
        Me.ToolTip1.SetToolTip(Me.cmd_KozpontiAdatbazis, "A központi szerver és adatbázis; az új beállítás a következő indításkor él.")
        '
        'cmd_Kilepes
        '
        Me.cmd_Kilepes.Location = New System.Drawing.Point(12, 580)
        Me.cmd_Kilepes.Name = "cmd_Kilepes"
        Me.cmd_Kilepes.Size = New System.Drawing.Size(196, 56)
        Me.cmd_Kilepes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Kilepes.BackColor = System.Drawing.Color.White
        Me.cmd_Kilepes.TabIndex = 5
        Me.cmd_Kilepes.Text = "Kilépés"
        Me.cmd_Kilepes.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_Felhasznalo, Me.tsl_Adatbazis})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'tsl_Felhasznalo
        '
        Me.tsl_Felhasznalo.Name = "tsl_Felhasznalo"
        Me.tsl_Felhasznalo.Size = New System.Drawing.Size(200, 17)
        Me.tsl_Felhasznalo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsl_Adatbazis
        '
        Me.tsl_Adatbazis.Name = "tsl_Adatbazis"
        Me.tsl_Adatbazis.Size = New System.Drawing.Size(400, 17)
        Me.tsl_Adatbazis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 100
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_tura_main
        '
        Me.IsMdiContainer = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnl_Menu)
        Me.Name = "frm_tura_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MOST - Túra"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Menu.ResumeLayout(False)
        Me.pnl_Menu.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnl_Menu As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_Raktar As ComboBox
    Friend WithEvents cmd_KiadasUgyfelnek As Button
    Friend WithEvents cmd_Keszlet As Button
    Friend WithEvents cmd_Bizonylatok As Button
    Friend WithEvents cmd_KozpontiAdatbazis As Button
    Friend WithEvents cmd_Kilepes As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tsl_Felhasznalo As ToolStripStatusLabel
    Friend WithEvents tsl_Adatbazis As ToolStripStatusLabel
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
