' Declares the form's state fields, many of them Public so code outside the class can read or set
' them, plus its constructor and disposal; every field initializer, including the setting lookup
' and the companion form created below, runs when New is called, before InitializeComponent.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public lModositasMod As Boolean = False
    Public nForras_pt_m_bizonylat_fej_id As Integer = 0
    Public nPt_m_bizonylat_fej_id As Integer = 0
    Public nPt_t_bizonylat_tombok_id As Integer = 0
    Public nElozoTetelhezHasznalt_pt_t_raktarak_id As Integer = 0
    Public nElozoTetelhezHasznalt_pt_t_tetel_csoport_id As Integer = 0 'ha a rögzítendő tétel azonos csoporthoz tartozik, mint az előző tétel
    ''' <summary>
    ''' Read once per form instance, so later changes to the stored setting only apply to a newly
    ''' created form.
    ''' </summary>
    Private nMinimalisArresSz As Double = pt.Sval(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_ArresMinimumFigyelese", ""))
    Private lMarValaszoltIgennelTetelLetrehozasaraImportkor As Boolean = False
    Public nPt_t_tetel_csoport_id_elozo As Integer = -1
    Private nTulOlcsoTetelDb As Integer = 0
    Private lKpSzamla As Boolean = False
    Dim lNavOnlineSzamlaJelentesKell As Boolean = False
    Private nElozoUgyfelId As Integer = -1
    Private nAlapertelmezettAfaEzenBizonylaton_Id As Integer = -1

#Region "Set sql"

    Dim lKellkeszletetModositani As Boolean = False
    Private lLoaded As Boolean = False
    ''' <summary>
    ''' A separate instance is built along with each instance of this form.
    ''' </summary>
    Private f As New frm_M_UjBizonylatRogzitese_RogzitEsNyomtat
    Public lBizonylatKinyomtatva As Boolean = False
    Private lSet_sql_chk_IFA_bekapcsolva As Boolean = False

#End Region 'Set sql

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
