' Declares the form's controls as WithEvents fields, plus three private fields: one holding a
' pt_nav value, one an XML document and one a Boolean flag. The class is partial and marked
' DesignerGenerated, so these declarations combine with the other partial declarations of the
' class when compiled.
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Newtonsoft
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json.Serialization
Imports Taldano.Interfonia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves any Handles-clause
    ''' event handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label16 As Label
    Friend WithEvents cmb_Penztar As ComboBox
    Friend WithEvents chk_PennztarbolKifizesse As CheckBox
    Friend WithEvents TabPage2 As TabPage
    ''' <summary>
    ''' Custom user-control types are declared the same way as the standard controls, so their
    ''' events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents Usr_FileSzkennelVagyCsatol1 As usr_FileSzkennelVagyCsatol
    Friend WithEvents cmb_IktatoKonyv As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmb_CimzettFelhasznalo As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Usrcmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents cmb_IktatokonyvTargy As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents cmb_Koltseghely As ComboBox
    Friend WithEvents lbl_Koltseghely As Label
    Friend WithEvents chk_PenztarbizonylatNyomtatasa As CheckBox
    Friend WithEvents tp_egyedimezo As TabPage
    Friend WithEvents Usr_EgyediMezok1 As usr_EgyediMezok
    Friend WithEvents lnk_NavLeker As LinkLabel
    Friend WithEvents tp_NavOnlineSzamla As TabPage
    Friend WithEvents Usr_NavOnlineSzamlaXmlNezo1 As usr_NavOnlineSzamlaXmlNezo
    Friend WithEvents lnk_DokuCsatolasMindigEzLegyen As LinkLabel
    Friend WithEvents tp_Megjegyzes As TabPage
    Friend WithEvents txt_Megjegyzes As TextBox
    Friend WithEvents grp_IktatasParameterei As GroupBox
    Friend WithEvents txt_AFAErtekeKonyvvezetesiPenznem4 As TextBox
    Friend WithEvents txt_BruttoKonyvvezetesiPenznem4 As TextBox
    Friend WithEvents cmb_AFANaploKod4 As ComboBox
    Friend WithEvents nud_LevonhatoSz4 As NumericUpDown
    Friend WithEvents nud_Brutto4 As NumericUpDown
    Friend WithEvents cmb_AFAkulcs4 As ComboBox
    Friend WithEvents Usr_ArfolyamBeviteliMezo1 As usr_ArfolyamBeviteliMezo

    ''' <summary>
    ''' Private to each form instance; no code here assigns it, so it stays Nothing until set.
    ''' </summary>
    Private sNavSzamlaAdatok As pt_nav.nav_osz_szamlaadatok
    ''' <summary>
    ''' Fully qualified because System.Xml.Linq is not among the imports.
    ''' </summary>
    Private xSzamla As System.Xml.Linq.XDocument
    ''' <summary>
    ''' Starts as False, the Boolean default, until assigned.
    ''' </summary>
    Private lTizedesekVegosszegben As Boolean
End Class
