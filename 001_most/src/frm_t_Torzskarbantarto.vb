' Declares the controls of a designer-marked Windows Forms form as WithEvents fields, so Handles
' clauses can bind their events, plus two private string fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents TételMegnevezésekFeltöltéseWebáruházraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lnk_Extra12 As LinkLabel
    Friend WithEvents Usr_LogikaiMezokSzureseGridben1 As usr_LogikaiMezokSzureseGridben
    Friend WithEvents pnl_UgyfelSzerzodesSzuro As Panel
    Friend WithEvents cmb_UgyfelSzerzodesDatumMezo As ComboBox
    Friend WithEvents Usr_DatumTolIg1 As usr_DatumTolIg
    Friend WithEvents Usr_lbl_leiras As usr_Info_label
    Friend WithEvents MennyiségiKedvezményToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnu_TeteltorzsAdatminoseg As ContextMenuStrip
    Friend WithEvents NemHasználtTételekTörléseToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim makes this a private field, and it stays Nothing until assigned.
    ''' </summary>
    Dim cFileName As String

    ''' <summary>
    ''' Also private, and Nothing until some method assigns it.
    ''' </summary>
    Dim cSql As String
End Class
