<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MunkalaprólToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents lnk_KapcsolattartokSzerkesztese As LinkLabel
    Friend WithEvents Label58 As Label
    Friend WithEvents cmb_Kapcsolattarto As ComboBox
    Friend WithEvents cmd_AdattorloKodok As Button
    Friend WithEvents txt_AdatatadoFileNeveVagyUrl As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents UsrCmb_Megrendelo As usr_ComboKeresovel
    Friend WithEvents grp_Arfolyamok As GroupBox
    Friend WithEvents Usr_ArfolyamBeviteliMezo_HUF As usr_ArfolyamBeviteliMezo
    Friend WithEvents Usr_ArfolyamBeviteliMezo_KV As usr_ArfolyamBeviteliMezo
    Friend WithEvents TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AktuálisSorDuplázásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BeszerzésreFeladottTételekbőlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Usr_ArfolyamForintosSzamlaEurArfolyama As usr_ArfolyamBeviteliMezo

    'Kimenő bizonylatok rögzítésénél használatos adatok tárolása

    Public WebesBizonylat As cls_WebesAdatatvetel.EgeszBizonylat
    Private dtPt_x_bizonylattipus As DataTable

    ''' <summary>
    ''' This table is public, so callers can set or replace it. It is Nothing until then.
    ''' </summary>
    Public dtPt_t_bizonylat_tombok As DataTable

    ''' <summary>
    ''' This table is Nothing until it is filled, so it must be loaded before anything reads its
    ''' rows.
    ''' </summary>
    Private dtPt_t_penznemekesbankszamlak As DataTable
    'Itt tartjuk meg, hogy milyen vevőt választott ki az user (Menteni kell majd a pt_m_kapcsolat_fej_id--> amit kiválasztott idje
    Public dtPt_t_ugyfel As DataTable
    'Fizetési mód
    Private dtPt_t_fizetesimod As DataTable

    'Végösszeg kialvítása - alul
    Private nNettoErtek As Double
    Private nAfaErtek As Double
    Private nBruttoErtek As Double
    'Bizonylat NAV - ra kell vagy sem

    ''' <summary>
    ''' Two separate references, so two instances of this form type can be held and closed
    ''' independently.
    ''' </summary>
    Private frmDolg As frm_X_Dolgozom
    Private frmDolgW As frm_X_Dolgozom

    Private dtPt_v_t_fizetesimod As DataTable

    '------------------------------------------

End Class
