<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lbl_Penznem As Label
    Friend WithEvents grp_Tetelek As GroupBox
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents lbl_Fizetendo As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssl_Penztargepneve As ToolStripStatusLabel
    Friend WithEvents cmd_SzamlaNyomtatasa As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_tetelKeresese As Label
    Friend WithEvents cmd_tetelKeresese As Button
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents tssl_Dolgozom As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents grp_PostetelFelvitel As GroupBox
    Friend WithEvents txt_PosVonalkod As TextBox
    Friend WithEvents lbl_PosVonalkod As Label
    Friend WithEvents nud_PosMennyiseg As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmd_EgyTetelTorlese As Button
    Friend WithEvents cmd_PosRogzit As Button
    Friend WithEvents lbl_PosRogzit As Label
    Friend WithEvents pnl_Hiba As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lbl_Hiba As Label
    Friend WithEvents cmd_ArModositas As Button
    Friend WithEvents nud_KedvezmenySzazalek As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents tssl_UgyfelNeve As ToolStripStatusLabel
    Friend WithEvents cmnu_Nyomtatas As ContextMenuStrip
    Friend WithEvents SzámlaNyomtatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TételesListaNyomtatásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_UgyfelKivalaszt As Button
    Friend WithEvents tsl_Raktar As ToolStripStatusLabel
    Friend WithEvents lbl_Torles As Label
    Friend WithEvents dgrd_AfaOsszesito As DataGridView
    Friend WithEvents cmnu_Ugyfel As ContextMenuStrip
    Friend WithEvents MásikÜgyfélVálasztásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KiválasztásMegszüntetéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label2 As Label
    Friend WithEvents cmd_TetelekFelvitele As Button
    Friend WithEvents cmnu_TetelekFelvitele As ContextMenuStrip
    Friend WithEvents BejövőRendelésbőlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_PalackVisszavaltas As Button
    Friend WithEvents lbl_FolytatasEscvel As Label
    Friend WithEvents pnl_Munkaterulet As Panel

    ''' <summary>
    ''' It starts False, so pressing Esc must be seen before this flag means anything.
    ''' </summary>
    Dim lEscLenyomva As Boolean = False
    Public nPt_t_penztargep_id As Integer                    'Pénztárgép id-ja
    Private nPt_t_raktarak_id As Integer                     'Raktár ID-ja
    Private dtPt_t_raktarak As DataTable
    Private dtPt_t_ugyfel As DataTable

    'Privát változók létrehozása	
    Private lPosNyomtatoMod As Boolean = False

    'Ha raktárkezelés is van a cégnél és raktárankénti lejárati időt is kezelünk, akkor igaz az értéke.
    Private lLejaratiDatumKezelese As Boolean = False

    'A lejáratikezeléshez kell a tömb, amibe rátesszük az összeset.	
    Private aLejaratatiDatum As Date() = Nothing            'Ennek a kapacitását kell új dim-mel bővíteni
    ''' <summary>
    ''' Both expiry arrays start as Nothing, so check them before indexing or reading their length,
    ''' and grow them together.
    ''' </summary>
    Private aLejaratatiDatumMennyiseg As Single() = Nothing 'Ennek a kapacitását kell dim-mel bővíteni.

    Private cLot As String = ""                 'Ezt kell eladásnál átadni a raktárba.

    'Adat módosítás			
    'Itt kell bevinni a tételeket.
    Private aTetelId As Integer()
    ''' <summary>
    ''' The item arrays are not allocated here; they stay Nothing until they are sized.
    ''' </summary>
    Private aTetelMegnevezes As String()
    Private aTetelMertekegyseg As String()

    Private dt As DataTable
    Private frmD As frm_X_Dolgozom

    Private lFormClosing_Kerdesnelkul As Boolean = False

    'A rekord mentése tranzakcióban történik.
    'A tranzakciós változók:
    Private nIrany As Integer = 1

    'Ha a nyugta le lett zárva, akkor true.
    Private lNyugtaLezarva As Boolean = False

    'Nyugtaszám generálásához szükséges változók
    Private dtPt_t_penztargep As DataTable
    Private dtPt_t_afakulcs As DataTable
    Private dtPt_v_t_tetel As DataTable

    'Ha a szinkron miatt frissíteni kell, akkor true az értéke. Ilyenkor sql nézetet kell lekérdezni.
    Private cSQL As String = ""

    ''' <summary>
    ''' Both receipt numbers start empty until one is generated.
    ''' </summary>
    Private cNyugtaSorszama As String = ""
    Private cNyugtaSorszamaEsTetelsorUtolso As String = ""
    ''' <summary>
    ''' These flags are Public and start False, so other code can set or read them from outside the
    ''' form.
    ''' </summary>
    Public lKellFrissiteni As Boolean = False
    Public lLoaded As Boolean = False

    ''' <summary>
    ''' The WithEvents controls above are Nothing until InitializeComponent assigns them, so no
    ''' control may be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws, so the
        ' form's own handles are still released.
        Try
            ' Managed components are disposed only on an explicit Dispose call; on the finalizer
            ' path (disposing False) they must not be touched. The components container stays
            ' Nothing if nothing was added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
