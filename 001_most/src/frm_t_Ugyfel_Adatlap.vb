' Declares the controls of a Windows Forms form as fields, together with three public integer
' settings and a private Boolean flag. The Partial keyword lets this declaration join the other
' parts of the same class when the project is built, so every part shares these fields. Friend
' makes each control reachable from anywhere in the same assembly. WithEvents lets handler methods
' bind to a control by its field name. The integer fields start at 0 and the flag starts False
' until code sets them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_t_Ugyfel_Adatlap
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so any method in the class whose Handles clause
    ''' names the field is attached when the field is assigned. If the field is later given another
    ''' control instance, the handler moves to that instance. While a field holds Nothing it raises
    ''' no events.
    ''' </summary>
    Friend WithEvents chk_ElsoPeldanyKuldeseEmailben As CheckBox
    Friend WithEvents lbl_EuAdoszam As Label
    Friend WithEvents txt_EuAdoszam As TextBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    ''' <summary>
    ''' RadioButtons clear each other only when they share one parent container. This button,
    ''' rdo_SzamlaModjaEszamla, rdo_SzamlaModjaTavszamla, rdo_SzamlaModjaEDI and
    ''' rdo_SzamlaModjaEmailbenPdf therefore act as a single choice only if they sit in the same
    ''' GroupBox or Panel.
    ''' </summary>
    Friend WithEvents rdo_SzamlaModjaNormal As RadioButton
    Friend WithEvents txt_SzamlaTovabbitasEmail As TextBox
    Friend WithEvents lbl_SzamlatovabbitasEmail As Label
    Friend WithEvents rdo_SzamlaModjaEszamla As RadioButton
    Friend WithEvents rdo_SzamlaModjaTavszamla As RadioButton
    ''' <summary>
    ''' A LinkLabel signals a click through its LinkClicked event. Handlers for LinkLabel1 and the
    ''' other lnk_ and LinkLabel fields must handle LinkClicked to respond to the link itself.
    ''' </summary>
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents lbl_SzamlatovabbitasEmail_info As Label
    Friend WithEvents lnk_EmailKuldes As LinkLabel
    Friend WithEvents chk_FolyamatosSzolgaltatastVeszIgenybe As CheckBox
    Friend WithEvents cmb_Arkategoria As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents grp_SzallitasiCimek As GroupBox
    Friend WithEvents lnk_SzallCimTorles As LinkLabel
    Friend WithEvents lnk_SzallCimModositasa As LinkLabel
    Friend WithEvents lnk_SzallCimUj As LinkLabel
    Friend WithEvents lbl_SzallitasiInfo As Label
    Friend WithEvents txt_UgyfelEdiKodja As TextBox
    Friend WithEvents lbl_UgyfelEdiKodja As Label
    Friend WithEvents rdo_SzamlaModjaEDI As RadioButton
    Friend WithEvents lnk_EdiKodMiEz As LinkLabel
    Friend WithEvents Label22 As Label
    Friend WithEvents txt_BeszallitoiAdatok As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents chk_AdoszaobvoZoizve As CheckBox
    Friend WithEvents cmd_Boritek As Button
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents grp_Webaruhaz As GroupBox
    Friend WithEvents Label24 As Label
    Friend WithEvents chk_WebaruhazbaBelephet As CheckBox
    Friend WithEvents cmb_WebaruhazbanPenznem As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents lnk_WebesJelszoMegvaltoztatasa As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents chk_Aktiv As CheckBox
    Friend WithEvents chk_KedvezmenyCsakSzamlanKeruljonLevonasra As CheckBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents lnk_BelfoldiAdoszaobvoZozese As LinkLabel
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents txt_FokonyviSzam As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lnk_Vonalban As LinkLabel
    Friend WithEvents egyedimezo As TabPage
    ''' <summary>
    ''' Usr_EgyediMezok1 is typed as usr_EgyediMezok rather than as a framework control. The events
    ''' available to WithEvents handlers for it are therefore only those that type declares.
    ''' </summary>
    Friend WithEvents Usr_EgyediMezok1 As usr_EgyediMezok
    Friend WithEvents lnk_NavAfaAlanyokWebesKeresese As LinkLabel
    Friend WithEvents Label6 As Label
    Friend WithEvents chk_NemAdokMegEmailCimet As CheckBox
    Friend WithEvents lbl_BetoltesFolymatban As Label
    Friend WithEvents lnk_CsoportazonositoSzaobvoZozese As LinkLabel
    Friend WithEvents lbl_CsoportazonositoSzam As Label
    Friend WithEvents txt_CsoportazonositoSzam As TextBox
    Friend WithEvents txt_SzallitoKodPartnerRenszereben As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents rdo_SzamlaModjaEmailbenPdf As RadioButton
    Friend WithEvents txt_UgyfelEdiKodja_kuldeshez As TextBox
    Friend WithEvents lbl_UgyfelEdiKodja_kuleshez As Label
    Friend WithEvents txt_UgyfelEdiKodja_fogadashoz As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents chk_AlapertelmezettFizetesiModNincs As CheckBox
    ''' <summary>
    ''' usrgrd_SzallitasiCimek and UsrGrd_Kapcsolattartok share the type usr_datagridview. One
    ''' method can list both fields in a single Handles clause for an event of that type, and the
    ''' sender argument tells which grid raised it.
    ''' </summary>
    Friend WithEvents usrgrd_SzallitasiCimek As usr_datagridview
    Friend WithEvents pnl_EDIparameterek As Panel
    Friend WithEvents cmb_AlapertelmezettPenznem As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents tpKapcsolattartok As TabPage
    Friend WithEvents grp_Kapcsolattartok As GroupBox
    Friend WithEvents lnk_KapcsolattartoTorles As LinkLabel
    Friend WithEvents lnk_KapcsolattartoModosit As LinkLabel
    Friend WithEvents lnk_KapcsolattartoUj As LinkLabel
    Friend WithEvents UsrGrd_Kapcsolattartok As usr_datagridview
    Friend WithEvents txt_CegjegyzekSzama As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents chk_EditesztUzemmod As CheckBox
    Friend WithEvents cmb_EdiSzintaxisAzonosito As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txt_SzemelyiIgazolvanySzama As TextBox
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' A TabControl displays only its selected TabPage at a time. Controls on pages that are not
    ''' selected are hidden, but their values stay readable and writable from code.
    ''' </summary>
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents tp_Ceg As TabPage
    Friend WithEvents tp_Maganszemely As TabPage
    Friend WithEvents Label32 As Label
    Friend WithEvents txt_AdoazonositoJele As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txt_Foglalkozas As TextBox
    Friend WithEvents lbl_UgyfelCsoport As Label
    Friend WithEvents cmb_UgyfelCsoport As ComboBox
    Friend WithEvents txt_bizonylaton_ugyfel_adata_alatt_kinyomtatando_egyeb_szoveg As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents pct_EgyediErtek_UgyfelNeve As PictureBox

    ''' <summary>
    ''' These three are Public and have no checks, so any caller can set them before showing the
    ''' form. A field left unset reads as 0, which looks the same as an explicit 0.
    ''' </summary>
    Public nID As Integer
    Public nPt_t_ugyfel_id_uj As Integer
    Public nPt_m_bizonylat_fej_id As Integer
    ''' <summary>
    ''' This starts as False and is Private, so only code inside this class can set or read it.
    ''' </summary>
    Private lLoaded As Boolean
End Class
