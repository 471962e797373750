''' <summary>
''' A lookup dialog that builds a SELECT from the caller-set field list, table, filter and sort,
''' loads it into the grid once the form is shown, and returns the chosen row's ID in nID with
''' DialogResult OK. aSqlMezok and cSqlTabla must be set before showing it, and the last aSqlMezok
''' entry names the ID column.
''' </summary>
Public Class frm_ComboKeresovel_KereesAdatlap
    Public aSqlMezok() As String
    Public cSqlTabla As String
    Public cWhere As String
    Public cOrderBy As String
    Public nID As Integer = 0

    Private Sub frm_ComboKeresovel_KereesAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GroupBox1.Text = Me.Text

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_ComboKeresovel_KereesAdatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ' The query runs from the timer tick, after the form has become visible, rather than
            ' during Load.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabling first makes the tick run only once per showing.
        tmr_Load.Enabled = False

        Dim sSql As String
        sSql = "SELECT "
        For nI = 0 To UBound(aSqlMezok)
            ' Entries containing a bracket are used as written; others are wrapped, so
            ' {"Kod","Nev"} becomes "[Kod],[Nev]".
            If InStr(aSqlMezok(nI), "[") > 0 Then
                sSql = sSql & aSqlMezok(nI)
            Else
                sSql = sSql & "[" & aSqlMezok(nI) & "]"
            End If
            If nI < UBound(aSqlMezok) Then sSql = sSql & ","
        Next
        sSql = sSql & " "
        sSql = sSql & "FROM " & cSqlTabla & " "
        ' An empty or Nothing cWhere or cOrderBy compares equal to "", so its clause is left out.
        If cWhere <> "" Then sSql = sSql & "WHERE " & cWhere & " "
        If cOrderBy <> "" Then sSql = sSql & "ORDER BY " & cOrderBy & " "

        cmd_AnyagKarton.Enabled = pt.VanIlyenModul(40, False)
        Usr_datagridview1.Adatfeltoltes(sSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        Usr_datagridview1.txt_Szures.Focus()

    End Sub

    Private Sub txt_Kereses_TextChanged(sender As Object, e As EventArgs)
        tmr_Kereses.Enabled = False
        ' Turning the timer off and on restarts its interval, so each keystroke postpones the
        ' tick.
        tmr_Kereses.Enabled = True
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        Usr_datagridview1.Focus()
        ' Zero or negative means no row is selected; the dialog then stays open and shows the
        ' error.
        nID = Usr_datagridview1.GetID(aSqlMezok(UBound(aSqlMezok)))


        If (nID <= 0) Then
            pt.SetError(Usr_datagridview1, ErrorProvider1, pt_dic.x("Nincs kiválasztva sor."))
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub cmd_AnyagKarton_Click(sender As Object, e As EventArgs) Handles cmd_AnyagKarton.Click
        ErrorProvider1.Clear()

        ' Unlike OK, this leaves the dialog open but still stores the ID in nID.
        nID = Usr_datagridview1.GetID(aSqlMezok(UBound(aSqlMezok)))


        If (nID <= 0) Then
            pt.SetError(Usr_datagridview1, ErrorProvider1, pt_dic.x("Nincs kiválasztva sor."))
            Exit Sub
        End If

        pt_raktar.Anyagkarton(nID, 0)
    End Sub
End Class
