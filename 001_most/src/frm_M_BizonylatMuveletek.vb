' Declares, in one Partial declaration of the form class frm_M_BizonylatMuveletek, the WithEvents
' fields for its menu items, tab pages, grids, combo boxes, labels and a context menu, plus three
' private fields. No logic runs here. Because the class is Partial, these fields join every other
' declaration of the same class in one type, so any of its members can read them and handle their
' events.
Imports System.Data.Common
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports Newtonsoft
Imports Devart.Data.PostgreSql
Imports Newtonsoft.Json
Imports System.Net.Http

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As New builds this item when the form object is constructed, so it is not Nothing from then
    ''' on unless reassigned, while the neighbouring fields start as Nothing until something assigns
    ''' them.
    ''' </summary>
    Friend WithEvents TételesListaExportálásaObnoVikToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem ' a tervező nem hozza létre, a Shown mégis rejti
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses for these items attach automatically; assigning
    ''' a new instance to the field moves those handlers to it, and a field still holding Nothing
    ''' raises no events.
    ''' </summary>
    Friend WithEvents EDIMűveletekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDIFeladásMentéseHelyiFájlbaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDIÜzenetnaplóMegtekintéseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tp_BepuloTetelSzolgaltatas As System.Windows.Forms.TabPage
    Friend WithEvents lbl_BeepulokrenemFuttathato As System.Windows.Forms.Label
    Friend WithEvents UsrGrd_BepuloTetelSzolgaltatas As most.usr_datagridview
    Friend WithEvents cmb_Belfoldi As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tp_FizetesiModraOsszevont As System.Windows.Forms.TabPage
    Friend WithEvents UsrGrd_FizetesiModraOsszevont As most.usr_datagridview
    Friend WithEvents object_cd1d9fe3_7dbb_4069_955f_6b9264958ec4 As System.Windows.Forms.BindingNavigator
    Friend WithEvents lbl_BizonylatLezartNyitott As System.Windows.Forms.Label
    Friend WithEvents cmb_BizonylatLezartNyitott As System.Windows.Forms.ComboBox
    Friend WithEvents tp_TetelesMegjelenites As System.Windows.Forms.TabPage
    Friend WithEvents UsrGrd_TetelesMegjelenites As most.usr_datagridview
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tp_PenznemreOsszevont As System.Windows.Forms.TabPage
    Friend WithEvents usrgrd_PenznemreOsszevont As most.usr_datagridview
    Friend WithEvents KeskenyNyomtatásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeskenyNyomtatásSablonokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeskenyBizonylatSablonNyomtatásToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl_BizonylatSorszam As System.Windows.Forms.Label
    Friend WithEvents txt_BizonylatSorszam As System.Windows.Forms.TextBox
    Friend WithEvents pct_BizonylatSorszam As System.Windows.Forms.PictureBox
    Friend WithEvents chk_Eszamla As System.Windows.Forms.CheckBox
    Friend WithEvents EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BizonylatNyitottVagyZártToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is set as a control's ContextMenuStrip or opened by
    ''' code; its two items below are declared WithEvents like the menu items above.
    ''' </summary>
    Friend WithEvents cmnu_TeljesitesGombMenuje As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BizonylatTeljesítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Private to the class, so any member of frm_M_BizonylatMuveletek can read or set it,
    ''' whichever Partial declaration that member sits in, but other forms cannot.
    ''' </summary>
    Private cFileName As String

    Private cW As String
    ''' <summary>
    ''' Starts as Nothing, so a frm_X_Dolgozom instance must be assigned before any member is called
    ''' through this field.
    ''' </summary>
    Private frmD As frm_X_Dolgozom

End Class
