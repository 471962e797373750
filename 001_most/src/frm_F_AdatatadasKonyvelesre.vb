' Lays out a fixed-size dialog that collects settings for handing data over to an accounting
' program: the target program, an output directory, an invoice block, a payment mode, which date
' field to use and a date range. The constructor must call InitializeComponent first. It creates
' every control, nests the inputs in a single tab page, and makes Rendben the AcceptButton and
' Mégsem, whose DialogResult is Cancel, the CancelButton. Every control starts with UseWaitCursor
' True.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    Dim lLoaded As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first; until then every WithEvents control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on explicit disposal; from a finalizer (disposing False) managed components
            ' must not be touched. The list holds ErrorProvider1, ToolTip1 and tmr_Load, so the
            ' timer is released here.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its handle and child controls even if
            ' disposing the component list throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_F_AdatatadasKonyvelesre))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam = New System.Windows.Forms.LinkLabel()
        Me.lnk_AlapertelmezettTetelFokonyviSzam = New System.Windows.Forms.LinkLabel()
        Me.lnk_Tensoft_VKOD = New System.Windows.Forms.LinkLabel()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmb_Datum = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_SzamlaTomb = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnk_DirKivalasztasa = New System.Windows.Forms.LinkLabel()
        Me.txt_Dir = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_KonyveloSzoftver = New System.Windows.Forms.ComboBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsl_Statusz = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(718, 367)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.UseWaitCursor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lnk_AlapertelmezettUgyfelFokonyviSzam)
        Me.TabPage1.Controls.Add(Me.lnk_AlapertelmezettTetelFokonyviSzam)
        Me.TabPage1.Controls.Add(Me.lnk_Tensoft_VKOD)
        Me.TabPage1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.TabPage1.Controls.Add(Me.cmb_FizetesiMod)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.cmb_Datum)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cmb_SzamlaTomb)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.lnk_DirKivalasztasa)
        Me.TabPage1.Controls.Add(Me.txt_Dir)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmb_KonyveloSzoftver)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(710, 341)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.UseWaitCursor = True
        '
        'lnk_AlapertelmezettUgyfelFokonyviSzam
        '
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.AutoSize = True
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.Location = New System.Drawing.Point(210, 306)
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.Name = "lnk_AlapertelmezettUgyfelFokonyviSzam"
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.Size = New System.Drawing.Size(177, 13)
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.TabIndex = 28
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.TabStop = True
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.Text = "Alapértelmezett ügyfél főkönyviszám"
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettUgyfelFokonyviSzam, "Tétel alapértelmezett ügyfél főkönyvi száma abban az esetben ha az az ügyfél törz" &
                "sben nincs megadva.")
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.UseWaitCursor = True
        Me.lnk_AlapertelmezettUgyfelFokonyviSzam.Visible = False
        '
        'lnk_AlapertelmezettTetelFokonyviSzam
        '
        Me.lnk_AlapertelmezettTetelFokonyviSzam.AutoSize = True
        Me.lnk_AlapertelmezettTetelFokonyviSzam.Location = New System.Drawing.Point(24, 306)
        Me.lnk_AlapertelmezettTetelFokonyviSzam.Name = "lnk_AlapertelmezettTetelFokonyviSzam"
        Me.lnk_AlapertelmezettTetelFokonyviSzam.Size = New System.Drawing.Size(169, 13)
        Me.lnk_AlapertelmezettTetelFokonyviSzam.TabIndex = 27
        Me.lnk_AlapertelmezettTetelFokonyviSzam.TabStop = True
        Me.lnk_AlapertelmezettTetelFokonyviSzam.Text = "Alapértelmezett tétel főkönyviszám"
        Me.ToolTip1.SetToolTip(Me.lnk_AlapertelmezettTetelFokonyviSzam, "Tétel alapértelmezett belföldi és külföldi főkönyvi száma abban az esetben ha az " &
                "a tételtörzsben nincs megadva.")
        Me.lnk_AlapertelmezettTetelFokonyviSzam.UseWaitCursor = True
        Me.lnk_AlapertelmezettTetelFokonyviSzam.Visible = False
        '
        'lnk_Tensoft_VKOD
        '
        Me.lnk_Tensoft_VKOD.AutoSize = True
        Me.lnk_Tensoft_VKOD.Location = New System.Drawing.Point(24, 64)
        Me.lnk_Tensoft_VKOD.Name = "lnk_Tensoft_VKOD"
        Me.lnk_Tensoft_VKOD.Size = New System.Drawing.Size(89, 13)
        Me.lnk_Tensoft_VKOD.TabIndex = 26
        Me.lnk_Tensoft_VKOD.TabStop = True
        Me.lnk_Tensoft_VKOD.Text = "VKOD megadása"
        Me.lnk_Tensoft_VKOD.UseWaitCursor = True
        Me.lnk_Tensoft_VKOD.Visible = False
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(27, 232)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(266, 54)
        Me.Usr_DatumTolIg1.TabIndex = 25
        Me.Usr_DatumTolIg1.UseWaitCursor = True
        '
        'cmb_FizetesiMod
        '
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.FormattingEnabled = True
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(299, 176)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(160, 21)
        Me.cmb_FizetesiMod.TabIndex = 24
        Me.cmb_FizetesiMod.UseWaitCursor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(299, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Fizetési mód:"
        Me.Label7.UseWaitCursor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(481, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 335)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.UseWaitCursor = True
        '
        'cmb_Datum
        '
        Me.cmb_Datum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Datum.FormattingEnabled = True
        Me.cmb_Datum.Items.AddRange(New Object() {"Kelt", "Teljesítés dátuma"})
        Me.cmb_Datum.Location = New System.Drawing.Point(299, 232)
        Me.cmb_Datum.Name = "cmb_Datum"
        Me.cmb_Datum.Size = New System.Drawing.Size(160, 21)
        Me.cmb_Datum.TabIndex = 21
        Me.cmb_Datum.UseWaitCursor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(299, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Dátum mező:"
        Me.Label6.UseWaitCursor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Időszak:"
        Me.Label4.UseWaitCursor = True
        '
        'cmb_SzamlaTomb
        '
        Me.cmb_SzamlaTomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_SzamlaTomb.FormattingEnabled = True
        Me.cmb_SzamlaTomb.Location = New System.Drawing.Point(24, 176)
        Me.cmb_SzamlaTomb.Name = "cmb_SzamlaTomb"
        Me.cmb_SzamlaTomb.Size = New System.Drawing.Size(269, 21)
        Me.cmb_SzamlaTomb.TabIndex = 15
        Me.cmb_SzamlaTomb.UseWaitCursor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Számla tömb:"
        Me.Label3.UseWaitCursor = True
        '
        'lnk_DirKivalasztasa
        '
        Me.lnk_DirKivalasztasa.AutoSize = True
        Me.lnk_DirKivalasztasa.Location = New System.Drawing.Point(24, 128)
        Me.lnk_DirKivalasztasa.Name = "lnk_DirKivalasztasa"
        Me.lnk_DirKivalasztasa.Size = New System.Drawing.Size(49, 13)
        Me.lnk_DirKivalasztasa.TabIndex = 13
        Me.lnk_DirKivalasztasa.TabStop = True
        Me.lnk_DirKivalasztasa.Text = "Kiválaszt"
        Me.lnk_DirKivalasztasa.UseWaitCursor = True
        '
        'txt_Dir
        '
        Me.txt_Dir.Location = New System.Drawing.Point(24, 104)
        Me.txt_Dir.Name = "txt_Dir"
        Me.txt_Dir.Size = New System.Drawing.Size(435, 20)
        Me.txt_Dir.TabIndex = 3
        Me.txt_Dir.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cél fájlok könyvtára:"
        Me.Label2.UseWaitCursor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Könyvelő szoftver elnevezése:"
        Me.Label1.UseWaitCursor = True
        '
        'cmb_KonyveloSzoftver
        '
        Me.cmb_KonyveloSzoftver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KonyveloSzoftver.FormattingEnabled = True
        Me.cmb_KonyveloSzoftver.Items.AddRange(New Object() {"RLB-60", "QualitySoft", "Hessyn kettős", "NivoSoft", "Infotéka Kontír.NET", "Novitax NTAX", "Libra Főkönyv és Pénzügyi Rendszer", "KulcsSzoft Könyvelés", "Ten-Soft Kettős könyvviteli rendszer"})
        Me.cmb_KonyveloSzoftver.Location = New System.Drawing.Point(24, 40)
        Me.cmb_KonyveloSzoftver.Name = "cmb_KonyveloSzoftver"
        Me.cmb_KonyveloSzoftver.Size = New System.Drawing.Size(435, 21)
        Me.cmb_KonyveloSzoftver.TabIndex = 0
        Me.cmb_KonyveloSzoftver.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(467, 399)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 3
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.UseWaitCursor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(602, 399)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 4
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Adatok átadásához szükséges fájl létrehozása..")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.UseWaitCursor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.tsl_Statusz})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 462)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(750, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.UseWaitCursor = True
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'tsl_Statusz
        '
        Me.tsl_Statusz.Name = "tsl_Statusz"
        Me.tsl_Statusz.Size = New System.Drawing.Size(633, 17)
        Me.tsl_Statusz.Spring = True
        '
        'frm_F_AdatatadasKonyvelesre
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(750, 484)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_F_AdatatadasKonyvelesre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_F_AdatatadasKonyvelesre"
        Me.UseWaitCursor = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' Nine names are added in a fixed order, so SelectedIndex identifies a program by its position
    ''' in that list. Reordering the list shifts every index.
    ''' </summary>
    Friend WithEvents cmb_KonyveloSzoftver As ComboBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents txt_Dir As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lnk_DirKivalasztasa As LinkLabel
    Friend WithEvents cmb_SzamlaTomb As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    ''' <summary>
    ''' Holds exactly two entries: index 0 is Kelt and index 1 is Teljesítés dátuma.
    ''' </summary>
    Friend WithEvents cmb_Datum As ComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    ''' <summary>
    ''' Belongs to the components container, but InitializeComponent sets neither Interval nor
    ''' Enabled, so it starts stopped with the Timer defaults.
    ''' </summary>
    Friend WithEvents tmr_Load As Timer
    ''' <summary>
    ''' Unlike cmb_Datum and cmb_KonyveloSzoftver, InitializeComponent adds no items to it.
    ''' </summary>
    Friend WithEvents cmb_FizetesiMod As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents tsl_Statusz As ToolStripStatusLabel
    ''' <summary>
    ''' Starts with Visible False, like the two links declared after it.
    ''' </summary>
    Friend WithEvents lnk_Tensoft_VKOD As LinkLabel
    Friend WithEvents lnk_AlapertelmezettTetelFokonyviSzam As LinkLabel
    Friend WithEvents lnk_AlapertelmezettUgyfelFokonyviSzam As LinkLabel
End Class
