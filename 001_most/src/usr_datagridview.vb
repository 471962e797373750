Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports Devart.Data.PostgreSql
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmd_MezonevkeresesVege As Button
    Friend WithEvents cmd_MezonevkeresesEleje As Button
    Friend WithEvents txt_MezonevKereses As TextBox
    Friend WithEvents cmd_FutarFeladas As ToolStripButton
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents KijelölésFordításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖsszesKijelöléseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsb_Mentes As ToolStripButton
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents EredetiMéretToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EredetiSorrendToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As ToolStripLabel

#Region "Private"
    Dim lCsakEnterreKeressen As Boolean
    Dim nJobbEgergombOszlopIndex As Integer                       'Ezzel + 1 et adunk hozzá , mindig az a szám jelöli hanyadik oszlop fejlécén lett a jobb egérgomb kiválasztva
    Dim cUtoljarakeresettOszlopNeve As String                             'az utolsó oszlop ahol keresünk
    Dim cEgyediMezo_AlapTablaNeve As String
    Dim cEgyediMezo_IdMezoNeve As String
    Public lNemTorolheto As Boolean
    Public sKiemeltSorok As sKiemeltSorok_tipus
    ''' <summary>
    ''' lLoaded starts as False until Load sets it; lElsoFeltoltes is True until the first data load
    ''' (Adatfeltoltes) has run.
    ''' </summary>
    Private lLoaded As Boolean
    Private lElsoFeltoltes As Boolean = True
    Private lCsakCikkszambanKeressen As Boolean
    Private cModosithatoTablaNeve As String
    ''' <summary>
    ''' This is a public field, so code outside the control can replace or change the table the grid
    ''' works with.
    ''' </summary>
    Public table As DataTable
    ''' <summary>
    ''' The adapter, dataset and table are fields, so they outlive any single method that fills
    ''' them.
    ''' </summary>
    Private dataadapter As PgSqlDataAdapter ' DataAdapter példányosítása
    Private dataset As DataSet
#End Region

#Region "Public"
    Public cTablaNeve As String
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until filled. Reading Length or looping over them
    ''' before assignment throws, while an assigned empty array does not.
    ''' </summary>
    Dim aSumOszlopokNevei() As String                             'ezekből az oszlopokból kell osszeget képezni
    Public lDatumotIdovelIrjaKi As Boolean
    Public cSzuresText As String                            ' Ez a változó tárolja a ToolStripTextBox1 aktuális tartalmát
    Dim cKeresesText As String
    ''' <summary>
    ''' A Color field that is never assigned equals Color.Empty, not Black. Code that checks it
    ''' should compare against Color.Empty.
    ''' </summary>
    Dim cForecolor As Drawing.Color
    Dim aOszlopFormatumokEgyedi() As pt.str_KulcsEsErtek        'itt tárolom el, hogy ha van egyedi oszlop formázás a datagrid....Rowformatingnál formázzuk
    Dim cEredetiErtek As String
    Dim selectCommand As String
    Dim cESQL As String
    ''' <summary>
    ''' All these SQL fragments are Public Strings and start as Nothing. The &amp; operator treats
    ''' Nothing as an empty string, but calling a String method such as Trim or IndexOf on an unset
    ''' fragment throws.
    ''' </summary>
    Public cSELECT_KULSO As String
    Public cORDERBY_KULSO As String
    Public cGROUPBY_KULSO As String
    Public cLIMIT_KULSO As String
    Public cLIMIT_BELSO As String
    Public cLIMIT_FULL As String
    Public cWHERE_KULSO As String
    Public cWHERE_BELSO As String
    Public cWHERE_FULL As String
    Public cSQL_GRIDBEN As String
    ''' <summary>
    ''' ListSortDirection has only Ascending and Descending, and the default value is Ascending. An
    ''' unset field therefore means ascending, not "unsorted".
    ''' </summary>
    Public oSorrendezettGridOszlopAscDesc As ListSortDirection      'A sorrendezet gridoszlopon milyen sorrendben vannak az értékek    Ez határozza meg a legutóbbi kattintás után milyen trendben, ABC sorrendben vagy fordítottan CBA legyen az oszlop contentje
    Public cEredetiSql As String
#End Region


#Region "Események"
    ''' <summary>
    ''' These have the same names as DataGridView events but belong to this user control. A handler
    ''' attached here runs only when the control raises the event, not whenever DataGridView1 raises
    ''' its own event of that name.
    ''' </summary>
    Public Event CellEndEdit As CellEndEditEventHandler
    Public Event CellBeginEdit As CellBeginEditEventHandler

    Public Event SzuresMegvaltozott As SzuresMegvaltozottEventHandler

    Private _TorlesMegengedett As Boolean
    Private _TobbKepIsmegadhato As Boolean = True
    Dim aSzureshezHasznaltOszlopoknevei() As String

    Public Event TablazatonDuplaKlikk As TablazatonDuplaKlikkEventHandler
    Public Event RowEnter As RowEnterEventHandler

    Public Event AdatFrissites_Elott As AdatFrissites_ElottEventHandler
    Public Event AdatFrissites_Utan As AdatFrissites_UtanEventHandler

    '...olyankor ha ez a property DataGridView1.Columns(e.ColumnIndex).Name.IndexOf(k.MezoNev_Suffix_Penznem) > 0  akkor kell lefusson!
    '...amely nem is lett lekérdezve, mert lásd dataadapter.Fill(table) működéses ismertetése

    Public Event GotFocusSzures As GotFocusSzuresEventHandler

    Public Event MezoModositva As MezoModositvaEventHandler
    Public Event MezoModositva_MentesElottiEllenorzes As MezoModositva_MentesElottiEllenorzesEventHandler

    Public Event CellFormatting As CellFormattingEventHandler
    Public Event AktualiSorMegvaltozott As AktualiSorMegvaltozottEventHandler

    Public Event GotFocusGrid As GotFocusGridEventHandler
    Public Event LostFocusGrid As LostFocusGridEventHandler

    Public Event EntertNyomtak As EntertNyomtakEventHandler

    Public Event RowLeave As RowLeaveEventHandler
    Public Event RowPostPaint As RowPostPaintEventHandler

    Public Event EgySorKivalasztva As EgySorKivalasztvaEventHandler
    Public Event SelectionChanged As SelectionChangedEventHandler

    Public Event SorTorolve As SorTorolveEventHandler
    Public Event SorTorlesElott As SorTorlesElottEventHandler
#End Region

    ''' <summary>
    ''' Like the _control events, the name avoids clashing with the inherited LostFocus event.
    ''' </summary>
    Public Event LostFocus_Szures As LostFocus_SzuresEventHandler

    ''' <summary>
    ''' The _control suffix keeps these apart from the GotFocus and LostFocus events that every
    ''' Control already has. Declaring events with those exact names would hide the inherited ones
    ''' from callers that hold this type.
    ''' </summary>
    Public Event GotFocus_control As GotFocus_controlEventHandler
    Public Event LostFocus_control As LostFocus_controlEventHandler


End Class
