''' <summary>
''' Shows, sorted by deadline, the sub-process rows whose id equals the public field, loading them
''' into the grid once when the form loads.
''' </summary>
Public Class frm_crm_AktualisIntezo_AlfolyamatLista
    ''' <summary>
    ''' Must be set before the form is shown, since Load reads it; if left at 0, the query asks for
    ''' id 0.
    ''' </summary>
    Public nPt_v_crm_alfolyamat_id As Integer = 0

    Private Sub frm_crm_AktualisIntezo_AlfolyamatLista_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""

        strSQL = "SELECT * FROM pt_v_crm_ugy_alfolyamat WHERE [id]=" & CStr(Me.nPt_v_crm_alfolyamat_id) & " ORDER BY [Határidő]"
        Usr_datagridview1.Adatfeltoltes(strSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

    End Sub

End Class
