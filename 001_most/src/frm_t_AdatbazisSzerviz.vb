''' <summary>
''' Adatbázis szerviz: mentés, visszatöltés, szerkezet (táblák, nézetek) frissítése, újraindexelés,
''' VACUUM ANALYZE és az azonosító sorozatok javítása a cls_sql műveleteivel. Futás közben a
''' Sql2Execute az állapotsorra írja a végrehajtott utasítást (SQL.ref_frm_t_AdatbazisSzerviz).
''' </summary>
Public Class frm_t_AdatbazisSzerviz

    ''' <summary>
    ''' Set only when a service action reports success. cmd_Bezar turns it into the dialog result,
    ''' so the caller can tell whether anything was done.
    ''' </summary>
    Private lTortentMuvelet As Boolean = False

    Private Sub frm_t_AdatbazisSzerviz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is registered on SQL before any action can run, and FormClosed clears the
        ' reference again, so it lives only as long as the form.
        SQL.ref_frm_t_AdatbazisSzerviz = Me
        ' Távoli (üzemeltetett) adatbázisra a visszatöltés nem engedélyezett, mint a főmenüben.
        If SQL.PGcon.Host Like "*.zaldavik.example" And Fejlesztes() = False Then cmd_Visszatoltes.Enabled = False
        ' Fills the size, table and view line once on opening. Futtat refreshes it after every
        ' action.
        MeretKiirasa()
    End Sub

    Private Sub frm_t_AdatbazisSzerviz_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The service flag is turned off here as well as at the end of every Futtat run, before
        ' the form reference is dropped.
        SQL.AdatbazisSzervizFut("NEM")
        SQL.ref_frm_t_AdatbazisSzerviz = Nothing
    End Sub

    Private Sub MeretKiirasa()
        ' Returns one row with three columns: the formatted size of the current database, the
        ' number of tables and the number of views in the public schema.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT pg_size_pretty(pg_database_size(current_database())),(SELECT COUNT(*) FROM pg_tables WHERE schemaname='public'),(SELECT COUNT(*) FROM information_schema.views WHERE table_schema='public')", True)
        ' A failed or empty query leaves the previous label text unchanged.
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Exit Sub
        lbl_Meret.Text = pt_dic.x("Adatbázis") & ": " & SQL.PGcon.Database & "   " & pt_dic.x("Méret") & ": " & Strim(dt.Rows(0)(0)) & "   " &
                         pt_dic.x("Táblák") & ": " & Strim(dt.Rows(0)(1)) & "   " & pt_dic.x("Nézetek") & ": " & Strim(dt.Rows(0)(2))
    End Sub

    Private Sub Naplo(cSzoveg As String)
        ' Each entry gets a yyyy.MM.dd HH:mm:ss timestamp and ends in a line break, so the log
        ' grows by exactly one line per call.
        txt_Naplo.AppendText(Format(Now, "yyyy.MM.dd HH:mm:ss") & " - " & cSzoveg & vbCrLf)
    End Sub

    ''' <summary>
    ''' Egy szervizművelet keretezése: gombok tiltása, állapotsor, napló. A művelet hibáit a
    ''' cls_sql függvényei maguk jelzik (HibaUz); itt a váratlan kivétel kerül a HibaUz-ba.
    ''' </summary>
    Private Sub Futtat(cmd As Button, muvelet As Func(Of Boolean))
        ' The start entry and the closing entry both use the caption of the clicked button, so
        ' they pair up in the log.
        Naplo(R(cmd.Text) & "...")
        ' The buttons stay disabled for the whole action, so a second action cannot start while
        ' one is running.
        GroupBox1.Enabled = False
        Dolgozom(Me, True)
        SQL.AdatbazisSzervizFut("IGEN")
        ' lOk stays False when the action throws, so an exception is logged as a failure and never
        ' sets lTortentMuvelet.
        Dim lOk As Boolean = False
        Try
            lOk = muvelet()
        Catch ex As Exception
            HibaUz(R(cmd.Text) & " közben hiba történt.", ex, False, True, False, "")
        End Try
        ' The Catch swallows the exception, so these cleanup steps run after both success and
        ' failure.
        SQL.AdatbazisSzervizFut("NEM")
        ToolStripStatusLabel1.Text = ""
        Dolgozom(Me, False)
        GroupBox1.Enabled = True
        If lOk Then lTortentMuvelet = True
        Naplo(R(cmd.Text) & ": " & IIf(lOk, pt_dic.x("kész."), pt_dic.x("nem sikerült.")))
        ' The size is read again because a backup, restore or VACUUM can change it.
        MeretKiirasa()
    End Sub

    Private Sub cmd_Mentes_Click(sender As Object, e As EventArgs) Handles cmd_Mentes.Click
        ' The suggested name is the database name plus a minute-resolution stamp, for example
        ' demo_yyyyMMdd_HHmm.backup with the real digits filled in.
        SaveFileDialog1.FileName = SQL.PGcon.Database & "_" & Format(Now, "yyyyMMdd_HHmm") & ".backup"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' CBool converts the result of AdatbazisMentese to fit the Func(Of Boolean) that Futtat
        ' expects.
        Futtat(sender, Function() CBool(SQL.AdatbazisMentese(SaveFileDialog1.FileName)))
    End Sub

    Private Sub cmd_Visszatoltes_Click(sender As Object, e As EventArgs) Handles cmd_Visszatoltes.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Confirmation is asked only after a file is chosen. Any answer other than Yes returns
        ' without touching the database.
        If pt_MsgBox.MsgBox(pt_dic.x("A visszatöltés a jelenlegi adatbázis teljes tartalmát a mentés tartalmára cseréli. Biztosan folytatja?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, R(cmd_Visszatoltes.Text)) <> MsgBoxResult.Yes Then Exit Sub
        Futtat(sender, Function() SQL.AdatbazisVisszatoltese(OpenFileDialog1.FileName))
    End Sub

    Private Sub cmd_SzerkezetFrissitese_Click(sender As Object, e As EventArgs) Handles cmd_SzerkezetFrissitese.Click
        ' This lambda always returns True, so success here means only that no exception escaped.
        ' The called methods report their own errors.
        Futtat(sender, Function()
                           SQL.AdatbazisModositasok()
                           SQL.NezetekLetrehozasaFrissitese(True)
                           Return True
                       End Function)
    End Sub

    Private Sub cmd_Ujraindexeles_Click(sender As Object, e As EventArgs) Handles cmd_Ujraindexeles.Click
        Futtat(sender, Function()
                           SQL.Indexeles(True)
                           Return True
                       End Function)
    End Sub

    ''' <summary>
    ''' The action counts as successful only when Sql2Execute returns exactly 1.
    ''' </summary>
    Private Sub cmd_Vacuum_Click(sender As Object, e As EventArgs) Handles cmd_Vacuum.Click
        ' A VACUUM tranzakción kívül fut; nagy adatbázisnál hosszú lehet, ezért egy óra a korlát.
        Futtat(sender, Function() SQL.Sql2Execute("VACUUM ANALYZE", False, -1, True, 3600, -1, "", "id") = 1)
    End Sub

    Private Sub cmd_AzonositoSorozatokJavitasa_Click(sender As Object, e As EventArgs) Handles cmd_AzonositoSorozatokJavitasa.Click
        Futtat(sender, Function()
                           SQL.IdIndexekLetrehozasa()
                           Return True
                       End Function)
    End Sub

    Private Sub cmd_Bezar_Click(sender As Object, e As EventArgs) Handles cmd_Bezar.Click
        ' The result is OK when at least one action succeeded while the form was open, and Cancel
        ' otherwise.
        Me.DialogResult = IIf(lTortentMuvelet, DialogResult.OK, DialogResult.Cancel)
        Me.Close()
    End Sub
End Class
