Partial Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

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
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim nID As Integer = -1
    Dim nEID As Integer = -1
    Public cSqlTableName As String = ""
    Public cSqlTableName_Where As String = ""
    Public cSqlTableName_InsertInto As String = ""

    Dim cKeresztreferenciaImportFileNeve As String = ""
    Dim cKeresztreferenciaImportFileNeve_Megjegyzes As String = ""

    Dim nTabIndex As Integer = 0
    Dim nTopMax As Integer = 0

    Public lKod_es_webaruhazak As Boolean = False

    Private cTetelKulcsMezoneve As String = CStr(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", ""))
    Private lLoaded As Boolean = False

    Public k_mind() As FormInputElem = Nothing

End Class
