' Defines part of a Windows Forms form: its control fields, its state fields with their starting
' values, a constructor and a Dispose override. The constructor has InitializeComponent build the
' controls, and Dispose releases the component container before the base form cleans up. Controls
' are declared WithEvents, so handlers can bind to them with Handles clauses.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.Remoting.Messaging
Imports ICSharpCode.SharpZipLib.Zip.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TételMennyiségévelAzonosSzámúCímkeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EgyDarabCímkeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeNyomtassonCímkétToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chk_Szolgaltatas As CheckBox
    Friend WithEvents grp_Gyartas As GroupBox
    Friend WithEvents pct_GyartasiUtasitasSzama As PictureBox
    Friend WithEvents txt_GyartasiUtasitasSzama As TextBox
    Friend WithEvents lbl_GyartasiUtasitasSzama As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lnk_Kimenorendeles As LinkLabel
    Friend WithEvents HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LordaZoFájlBeolvasásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_FelvitelOsszekapcsolasSzerint As Button
    Friend WithEvents Usr_ArfolyamBeviteliMezo1 As usr_ArfolyamBeviteliMezo

    ''' <summary>
    ''' Integer ids start at 0, and the DataTable and XDocument fields start as Nothing, until other
    ''' members assign them.
    ''' </summary>
    Public nElozoTetelhezHasznalt_pt_t_tetel_csoport_id As Integer = 0
    Private nPt_gy_gyartas_utasitas_id As Integer = 0
    Dim dtSUM As DataTable
    Dim cSorszam As String = ""

    Dim dtSajatRaktar As DataTable = Nothing
    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance exists before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim frmDolg As frm_X_Dolgozom = New frm_X_Dolgozom
    Dim lLoaded As Boolean = False

    Dim nPt_t_raktarak_id_partner As Integer = 0
    Dim nPt_t_raktarak_id_alap As Integer = 0
    Dim dtPt_t_raktarak_alap As DataTable
    Dim dtPt_t_raktarak_partner As DataTable

    Private aGyariszamMozgatott() As String
    Public nPt_raktar_mozgas_fej_id As Integer = 0
    Private nPt_raktar_mozgas_tetel_id_lastinserted As Integer = 0

    Private lCikkszambekapcsolva As Boolean
    Private dtPt_raktar_mozgas_tetel_cimkenyomtatashoz As DataTable

    Dim clsP As cls_VonalkodCimkeNyomtato

    Private xNavOszSzamla As XDocument = Nothing
    Dim aNavOszTetelek() As pt_nav.nav_osz_tetelek

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the container throws.
        Try
            ' Components are released only on an explicit Dispose call, and only when the
            ' container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
