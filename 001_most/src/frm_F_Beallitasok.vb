' Declares part of a Windows Forms form class: link labels, check boxes, a grid, a group box, a
' panel, labels and a combo box, plus a public string field and a colour dialog. Every control
' field is Friend and WithEvents, so other parts of the same class can attach handlers with
' Handles clauses, and other code in the assembly can reach the controls.
Imports System.ComponentModel
Imports System.Data.Common
Imports Devart.Common
Imports Devart.Data.PostgreSql
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-bound
    ''' handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents lnk_WebaruhazTorles As LinkLabel
    Friend WithEvents lnk_WebaruhazModositas As LinkLabel
    Friend WithEvents lnk_WebaruhazFelvitel As LinkLabel
    Friend WithEvents grd_Webaruhazak As DataGridView
    Friend WithEvents set_sql_chk_Foglalas_AutomataKirendeles As CheckBox
    Friend WithEvents set_sql_chk_AdattorloKodFunkcioBekapcsolasa As CheckBox
    Friend WithEvents lnk_CikkszamGeneralasOsszestetelhez As LinkLabel
    Friend WithEvents grp_PenztarGepEgyebek As GroupBox
    Friend WithEvents set_sql_chk_PenztergepenFifoSzerintiKiadas As CheckBox
    Friend WithEvents set_sql_chk_RaktarFoglalasKeszletenFelul As CheckBox
    Friend WithEvents lnk_EszamlaWebesJelszoBeallitasa As LinkLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents set_sql_chk_DRS_bekapcsolva As CheckBox
    Friend WithEvents set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa As CheckBox
    Friend WithEvents set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs As CheckBox
    Friend WithEvents set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral As CheckBox
    Friend WithEvents set_sql_chk_TobbSorosHosszutetelMegjegyzesekHasznalata As CheckBox
    Friend WithEvents set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese As CheckBox
    Friend WithEvents pnl_FolyamatbanKeremVarjon As Panel
    Friend WithEvents Label77 As Label
    Friend WithEvents set_sql_chk_Gepjarmu_MotorszamLehetAzonos As CheckBox
    Friend WithEvents set_sql_chk_UjTetelSzolgaltataslegyenAlapertelmezett As CheckBox
    Friend WithEvents lbl_reg_cmb_MdiParentWindowState As Label
    Friend WithEvents set_reg_cmb_MdiParentWindowState As ComboBox
    Friend WithEvents set_sql_PenznemMegjelenitesTablazatCellaban As CheckBox
    Friend WithEvents set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi As CheckBox
    Friend WithEvents lnk_EmailNaploMegtekintese As LinkLabel

    ''' <summary>
    ''' This field has no initializer, so it stays Nothing until some code assigns it, and readers
    ''' must allow for that.
    ''' </summary>
    Public cEgyebekHatterkepFileNeve As String

    ''' <summary>
    ''' One dialog instance is created with the form and reused. Each later showing therefore starts
    ''' from the colour last picked rather than the default.
    ''' </summary>
    Private cEszközSávHatterénekSzíne As New ColorDialog
End Class
