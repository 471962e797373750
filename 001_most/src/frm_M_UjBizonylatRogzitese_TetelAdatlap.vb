' Declares the controls and per-instance state of a Windows Forms form; the DesignerGenerated
' attribute marks the class as Windows Forms Designer output, and because it is Partial, other
' declarations of the same class share these members. Controls are declared WithEvents so that
' Handles clauses can attach event handlers to them. The remaining fields hold data tables,
' integer record ids, a date and two owner-form references.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UsrGrd_Kimenorendelesek As most.usr_datagridview
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' There are five parallel groups, numbered 1 to 5, each pairing a RadioButton with a
    ''' NumericUpDown and a usr_ComboKeresovel; RadioButtons that share a parent container are
    ''' mutually exclusive in Windows Forms, so at most one in a container is checked at a time.
    ''' </summary>
    Friend WithEvents nud_Foglalasba_Mennyiseg_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdo_Foglalasba_5 As System.Windows.Forms.RadioButton
    Friend WithEvents Usrcmb_Foglalasba_Ugyfel_5 As most.usr_ComboKeresovel
    Friend WithEvents Usrcmb_Foglalasba_Ugyfel_4 As most.usr_ComboKeresovel
    Friend WithEvents rdo_Foglalasba_4 As System.Windows.Forms.RadioButton
    Friend WithEvents nud_Foglalasba_Mennyiseg_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Usrcmb_Foglalasba_Ugyfel_3 As most.usr_ComboKeresovel
    Friend WithEvents rdo_Foglalasba_3 As System.Windows.Forms.RadioButton
    Friend WithEvents nud_Foglalasba_Mennyiseg_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Usrcmb_Foglalasba_Ugyfel_2 As most.usr_ComboKeresovel
    Friend WithEvents rdo_Foglalasba_2 As System.Windows.Forms.RadioButton
    Friend WithEvents nud_Foglalasba_Mennyiseg_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Usrcmb_Foglalasba_Ugyfel_1 As most.usr_ComboKeresovel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents rdo_Foglalasba_1 As System.Windows.Forms.RadioButton
    Friend WithEvents nud_Foglalasba_Mennyiseg_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_FoglalasbaKirendelesbol As System.Windows.Forms.Button
    Friend WithEvents chk_Foglalas_OsszesKirendeltetel As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents nud_FoglalasraSumMennyiseg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtp_FoglalasEddig As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmb_FokonyviSzam As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This Devart PostgreSQL data adapter is declared alongside the controls, so any member of the
    ''' form can reach it through this field.
    ''' </summary>
    Friend WithEvents PgSqlDataAdapter1 As Devart.Data.PostgreSql.PgSqlDataAdapter
    Friend WithEvents dtp_LejaratiDatumBevetelezeskor As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_LejaratiDatumKiadaskorEsbevetelkor As System.Windows.Forms.Label
    Friend WithEvents cmb_LejaratiDatumKiadaskor As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_NETA_info As System.Windows.Forms.Label
    Friend WithEvents lbl_LotSzam As System.Windows.Forms.Label
    Friend WithEvents cmb_LotSzam As System.Windows.Forms.ComboBox
    Friend WithEvents lnk_IsmeretlenLejaratiDatum As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_CsomagolasraKiszamitottMennyiseg As System.Windows.Forms.Label
    Friend WithEvents pnl_GrpEgyeb As System.Windows.Forms.Panel
    Friend WithEvents pct_MennyisegiKedvezmenyElerheto As System.Windows.Forms.PictureBox
    Friend WithEvents Usr_ArfolyamBeviteliMezo1 As most.usr_ArfolyamBeviteliMezo

    Private lLoaded As Boolean

    ''' <summary>
    ''' These tables are Public, so code outside the form can assign them; since DataTable is a
    ''' reference type, the caller and the form then share the same table object.
    ''' </summary>
    Public dtPt_v_t_tetel As System.Data.DataTable
    Public dtPt_t_afakulcs As System.Data.DataTable

    Public dArfolyamDatuma As Date

    ''' <summary>
    ''' Unlike the public tables, these are Private, so only the form's own members can assign them;
    ''' each is Nothing until set.
    ''' </summary>
    Private dtPt_t_tetel_egyediarak As System.Data.DataTable
    Private dtPt_t_ugyfel As System.Data.DataTable

    ''' <summary>
    ''' Integer fields start at 0, so 0 is the value seen when no id has been assigned.
    ''' </summary>
    Public nPt_raktar_mozgas_tetel_id As Integer

    Public nPt_m_bizonylat_tetel_id As Integer

    Private dtPt_t_penznemekesbankszamlak As System.Data.DataTable

    ''' <summary>
    ''' These owner references have two different form types and each starts as Nothing, so code
    ''' reading either one must allow for it being unset.
    ''' </summary>
    Private frmOwner As frm_M_UjBizonylatRogzitese
    Private frmOwnerRaktarBevet As frm_r_BevetelezesKiadas

End Class
