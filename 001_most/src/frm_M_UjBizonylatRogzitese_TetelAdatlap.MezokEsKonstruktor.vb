' Holds this form's per-instance state, all starting at zero, empty or False except one at 1, with
' public fields settable from outside, plus the constructor and a Dispose override that releases
' designer components.
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public nKlonozott_pt_m_bizonylat_tetel_id As Integer = 0
    Private lSet_sql_chk_VonalkodHasznalata As Boolean = False
    Private cArMeghatarozasModja As String = ""
    Public nAfaKulcs As Double = 0
    Public cCikkszam As String = ""

    Public nPt_t_penznemekesbankszamlak_id As Integer = 0

    Private nPenznemTizedes As Integer = 0

    Public lRaktarMod As Boolean = False
    Public nForras_Pt_t_raktarak_id As Integer = 0
    Public nCel_Pt_t_raktarak_id As Integer = 0
    Private cTetelKivalaszoMezo As String = ""

    Private cFrmOwner_Penznem As String = ""

    Private nMennyisegiKedvezmenySzazalek As Single = 0
    Private lMennyisegiKedvezmenyAlkalmazva As Boolean = False

    Public cPenznem_Raktarbevetelezeskor As String = ""

    Public nKedvezmenySzamitasModja As Integer = 1

    ''' <summary>
    ''' InitializeComponent has to run first so the form's controls exist before use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only when the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
