' Declares the controls of a Windows Forms form as fields, together with two private fields for
' the form's own state. The DesignerGenerated attribute marks the class as one the Windows Form
' Designer maintains. Each control field is declared WithEvents, so other parts of this partial
' class can handle its events with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_F_Webaruhaz_Beallitasok
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from other code in the same assembly, and WithEvents
    ''' lets methods bind to its events with a Handles clause; the set_sql_ prefix is shared by many
    ''' of these fields.
    ''' </summary>
    Friend WithEvents set_sql_nud_W_Webaruhaz_KeszletenLevoTermekFeladasiHataridejeNap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents set_sql_txt_W_AznapiFeldolgozasHatarideje As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Because it is WithEvents, a handler can be bound with Handles Timer1.Tick; a Windows Forms
    ''' timer raises Tick on the UI thread, so such a handler may use these controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents set_sql_txt_W_Webaruhaz_Orszagok As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents set_sql_cmb_W_WebaruhazrendelesTombje As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents set_sql_nud_W_Webaruhaz_IngyenesKiszallitasEfelettNettoErteke As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents set_sql_txt_W_PenztarFizetesBankiAdatok As System.Windows.Forms.TextBox
    Friend WithEvents lbl_PenztarFizetesBankiAdatok As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents set_sql_chk_W_PenztarEloreutalas As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_W_PenztarFizetesiModUtanvet As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents set_sql_chk_W_TetelKepkezelesKikapcsolasa As System.Windows.Forms.CheckBox
    Friend WithEvents set_sql_chk_W_PenztarFizetesiMod_UgyfelreBeallitott As System.Windows.Forms.CheckBox
    Friend WithEvents Usr_NyelvGomb_WebaruhazElnevezese As usr_NyelvGomb
    Friend WithEvents set_sql_chk_W_KosarKikapcsolas As System.Windows.Forms.CheckBox
    Friend WithEvents grp_AdatvedelmiTajekoztato As System.Windows.Forms.GroupBox
    Friend WithEvents set_sql_htm_W_AdatvedelmiTajekoztatoSzovege As usr_HtmlEditor
    Friend WithEvents pnl_Jog As System.Windows.Forms.Panel
    Friend WithEvents grp_Sutitajekoztato As System.Windows.Forms.GroupBox
    Friend WithEvents set_sql_htm_W_SutiTajekoztatoSzovege As usr_HtmlEditor
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents set_sql_cmb_W_WebaruhazRaktara As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents grd_WebenElerhetoTetelcsoport As DataGridView
    Friend WithEvents lnk_MunkanapCserekNaptara As LinkLabel
    Friend WithEvents set_sql_chk_W_AzUgyfelValaszthatKiszallitasiNapot As CheckBox

    ''' <summary>
    ''' Dim at class level makes this field private to the form; it holds Nothing until code assigns
    ''' it.
    ''' </summary>
    Dim cLogoFileName As String


    ''' <summary>
    ''' Private Boolean flag that starts as False.
    ''' </summary>
    Dim lChklst_WebenElerhetoTetelcsoport_Valtozott As Boolean

End Class
