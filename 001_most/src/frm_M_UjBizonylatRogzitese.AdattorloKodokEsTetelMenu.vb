' Handles the item-grid actions of the document entry form: entering data-erasure codes for one
' item, refreshing the orderer list when the customer changes, checking expiry/LOT eligibility,
' duplicating an item row, and adding items from lines sent to procurement. Each item action
' starts from the id of the selected grid row. It reads that item through the view
' pt_v_m_bizonylat_tetel and writes to the table pt_m_bizonylat_tetel. Changes that take several
' statements are grouped between pt.SQL.BeginTransaction and EndTransaction, and
' TeteleketMutat(True) then reloads the grid.
Imports System.Text.RegularExpressions
Imports most_runtime

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for exactly as many codes as the item's quantity, one per line, and keeps asking until
    ''' both the count and the format pass or the user gives up. The accepted codes are saved joined
    ''' by line breaks. For example, a quantity of 2 needs two lines such as AB12-CD34-EF56-GH78.
    ''' </summary>
    Private Sub cmd_AdattorloKodok_Click(sender As Object, e As EventArgs)

        ErrorProvider1.Clear()

        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
        ' The call above can close the form, so the handler stops here rather than touch controls
        ' that have been disposed.
        If Me.IsDisposed Then Exit Sub
        ' Without a row there is no grid id to query.
        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then Exit Sub

        Dim dtRekordok As DataTable
        dtRekordok = pt.SQL.Sql2DataTable("SELECT [Mennyiség],[Adattörlő kód használata],[Adattörlő kódok],[Mennyiség] FROM pt_v_m_bizonylat_tetel WHERE [id]=" & pt.GridId(ugrd_Tetelek.DataGridView1) & " LIMIT 1")

        If Not dtRekordok.Rows(0).Item("Adattörlő kód használata") Then
            pt_MsgBox.MsgBox("A kiválasztott tétel nem kezel adattörlő kódot.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        ' This array is read after the loop only when the string is non-empty. That happens only
        ' through the valid-codes exit, which always runs the split first.
        Dim tombAdattorloKodok() As String = Nothing
        ' The codes saved earlier pre-fill the dialog, so the user edits the existing list.
        Dim adattorloKodokString As String = dtRekordok.Rows(0).Item("Adattörlő kódok")

        ' The loop ends in three ways: valid codes (the string is kept), a refused correction, or
        ' a dialog that is not OK. The last two clear the string so nothing is written.
        Do

            If pt.SzovegBeker(adattorloKodokString, "Adattörlő kódok megadása",
                              Int(dtRekordok.Rows(0).Item("Mennyiség")) & " adattörlő kódot kell beírni, egy sorban egyet, a formátum: XXXX-XXXX-XXXX-XXXX") = DialogResult.OK Then

                tombAdattorloKodok = Split(adattorloKodokString, vbCrLf) 'Az enter->vbCrLf csere szükségeltetik ahhoz, hogy az SzovegBeker visszatöltse a kódokat.
                tombAdattorloKodok = pt.Array_UresErtekekTorlese(tombAdattorloKodok)

                ' The count must match the quantity exactly. For example, quantity 3 with 2
                ' non-empty lines goes to the Yes/No correction prompt.
                If tombAdattorloKodok.Length = dtRekordok.Rows(0).Item("Mennyiség") Then

                    'Lokális regular expression, aminek az a szerepe, hogy megvizsgálja, hogy minden egyes kód megfelelő formátumú-e, ha nem, akkor erről hibaüzenetet kap a felhasználó.
                    'Tehát, a kód felépítése a következő: XXXX-XXXX-XXXX-XXXX, ha ezt nem tartja, akkor jelez a rendszer.
                    Dim regexMinta As String = "^[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}-[A-Z0-9]{4}$"
                    Dim bHibaVan As Boolean = False

                    ' Checks each code and stops at the first one that fails, reporting only that
                    ' code. The pattern accepts only uppercase letters and digits, so a lowercase
                    ' code fails.
                    For i As Integer = 0 To UBound(tombAdattorloKodok)
                        If Not Regex.IsMatch(tombAdattorloKodok(i), regexMinta) Then
                            bHibaVan = True
                            pt_MsgBox.MsgBox("A(z) " & tombAdattorloKodok(i) & " érték nem megfelelő formátumú.", MsgBoxStyle.Exclamation, Text)
                            Exit For
                        End If
                    Next

                    ' When a code fails, control reaches Loop and the dialog reopens with the
                    ' user's text for correction.
                    If Not bHibaVan Then
                        Exit Do
                    End If

                Else

                    ' Yes repeats the loop with the entered text. No clears the string, so the
                    ' stored codes stay unchanged.
                    If pt_MsgBox.MsgBox("Nem megfelelő számú adattörlő kód került megadásra. Javítás?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) = MsgBoxResult.Yes Then
                        'Folytatódik a ciklus.
                    Else
                        adattorloKodokString = ""
                        Exit Do
                    End If

                End If

            Else
                adattorloKodokString = ""
                Exit Do
            End If

        Loop

        If adattorloKodokString <> "" Then

            ' The string is rebuilt from the cleaned array, so blank lines are dropped and there
            ' is no trailing line break. For example, {"A","B"} gives "A" & vbCrLf & "B".
            adattorloKodokString = ""

            For i As Integer = 0 To UBound(tombAdattorloKodok)
                adattorloKodokString = adattorloKodokString & tombAdattorloKodok(i)
                If i <> UBound(tombAdattorloKodok) Then adattorloKodokString = adattorloKodokString & vbCrLf
            Next

            ' The update goes to the base table, keyed by the same grid id that was read from the
            ' view.
            pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Adattörlő kódok]='" & pt.SqlT(adattorloKodokString, -1, -1) & "' WHERE [id]=" & pt.GridId(ugrd_Tetelek.DataGridView1))

        End If

    End Sub

    Private Sub cmb_NyelvElsodleges_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_NyelvElsodleges.EnabledChanged

    End Sub

    Private Sub nud_CsomagokSzama_ValueChanged(sender As Object, e As EventArgs) Handles nud_CsomagokSzama.ValueChanged

    End Sub

    ''' <summary>
    ''' The Static value survives between focus events of this form instance. The orderer list is
    ''' rebuilt only when the selected customer differs from the one last seen. For example,
    ''' customer 5 gives the filter "[id] &lt;&gt; 5", which leaves that customer out.
    ''' </summary>
    Private Sub UsrCmb_Vevo_GotFocus(sender As Object, e As EventArgs)

        Static KorabbiVevoID As Integer = -1

        ' This call and the pt.Dolgozom(Me, False) call at the end bracket the combo refresh.
        pt.Dolgozom(Me, True)

        If KorabbiVevoID <> pt.Sval(cmb_Ugyfel.SelectedValue) Then
            KorabbiVevoID = pt.Sval(cmb_Ugyfel.SelectedValue)
            pt.FillUgyfelCombo(UsrCmb_Megrendelo, False, "[id] <> " & pt.Sval(cmb_Ugyfel.SelectedValue), "Vevő")
        End If

        pt.Dolgozom(Me, False)

    End Sub

    Private Sub Usr_ArfolyamBeviteliMezo_HUF_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub TételsorLejáratiDátumÉsvagyLOTÉrtékeinekBeállításaToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then
            pt_MsgBox.MsgBox("Az aktuális bizonylaton még nincs egyetlen tétel sem, ezért ez a funkció nem értelmezhető.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        ' If nothing is selected, the current row is selected so a single row can go on. More than
        ' one row is refused because one item id is needed.
        If ugrd_Tetelek.DataGridView1.SelectedRows.Count = 0 Then ugrd_Tetelek.DataGridView1.CurrentRow.Selected = True
        If ugrd_Tetelek.DataGridView1.SelectedRows.Count > 1 Then
            pt_MsgBox.MsgBox("Több sor is ki van jelölve, ezért ez a funkció nem értelmezhető.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        Dim TetelID As Integer = ugrd_Tetelek.GetIDFromSelectedRows()
        Dim dtTetelAdatok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [id]=" & TetelID & " LIMIT 1")

        ' Refused only when both flags are false; either expiry or LOT handling is enough to
        ' continue.
        If Not dtTetelAdatok.Rows(0).Item("Lejárati dátum kezelése") And Not dtTetelAdatok.Rows(0).Item("LOT kezelése") Then
            pt_MsgBox.MsgBox("Ez a tétel nem kezel lejárati dátumot sem LOT-ot, ezért ez a funkció nem értelmezhető.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        pt_MsgBox.MsgBox("LOT/lejárati dátumok megadása űrlap helye", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Copies the selected item into a new record placed right after it in Sorrend order. All three
    ''' statements run in one transaction.
    ''' </summary>
    Private Sub AktuálisSorDuplázásaToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then
            pt_MsgBox.MsgBox("Az aktuális bizonylaton még nincs egyetlen tétel sem, ezért nincs mit duplázni.", MsgBoxStyle.Exclamation, AktuálisSorDuplázásaToolStripMenuItem.Text)
            Exit Sub
        End If

        ugrd_Tetelek.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells.Count = 0 Then Exit Sub

        ' The row id is taken from the last cell of the selected row.
        Dim SelectedGridColCount As Integer = ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells.Count - 1

        pt.Dolgozom(Me, True)

        ' The column list leaves out the id and the per-unit data (reservation, expiry date, LOT,
        ' erasure codes, NAV reference), so these are not copied into the new row.
        Dim sUsedMezok As String = pt.Mezonevek("pt_m_bizonylat_tetel", {"id", "pt_gy_keszlet_foglalas_id", "Lejárati dátum", "LOT szám", "Adattörlő kódok", "NAV Online Számla lineModificationReference"})
        Dim iUjRekordId As Integer = 0

        Dim iSelId As Object = ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells(SelectedGridColCount).Value

        Dim dtAktualisSor As DataTable = pt.SQL.Sql2DataTable("SELECT [Sorrend],[pt_m_bizonylat_fej_id] FROM pt_m_bizonylat_tetel WHERE [id]=" & iSelId & " LIMIT 1")

        pt.SQL.BeginTransaction()

        pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel (" & sUsedMezok & ") SELECT " & sUsedMezok & " FROM pt_m_bizonylat_tetel WHERE [id]=" & iSelId, iUjRekordId)
        ' Shifting happens before the new row's Sorrend is set. For example, the original has
        ' Sorrend 3 in header 10. Rows above 3 move up by one, and the copy, still at 3, is not
        ' moved. The next statement then sets the copy to 4 through iUjRekordId.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=[Sorrend]+1 WHERE [pt_m_bizonylat_fej_id]=" & dtAktualisSor.Rows(0).Item("pt_m_bizonylat_fej_id") & " " & "AND [Sorrend]>" & dtAktualisSor.Rows(0).Item("Sorrend"))
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=" & dtAktualisSor.Rows(0).Item("Sorrend") + 1 & " " & "WHERE [id]=" & iUjRekordId)

        pt.SQL.EndTransaction()

        ' Reloads the grid so the copy appears in its new position.
        TeteleketMutat(True)

        pt.Dolgozom(Me, False)

    End Sub

    ''' <summary>
    ''' When the picker returns OK, each selected line becomes a new document item and its request
    ''' row gets a timestamp. All of this runs in one transaction, and afterwards the deadline
    ''' picker is set from the planned usage dates.
    ''' </summary>
    Private Sub BeszerzésreFeladottTételekbőlToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Dim frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul As New frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul

        If pt.ShowForm(frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul, ToolTip1, Me, sender) = System.Windows.Forms.DialogResult.OK Then

            pt.Dolgozom(Me, True)

            pt.SQL.BeginTransaction()
            ' Starts one month from now. Each selected row's planned usage date is combined into
            ' this value through pt.MinDate.
            Dim TervezettFelhasznalasDatuma As Date = Now.AddMonths(1)
            For i As Integer = 0 To frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul.Usr_datagridview1.DataGridView1.SelectedRows.Count() - 1

                Dim iTetelID As Integer = frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul.Usr_datagridview1.GetIDFromSelectedRows(i, "Tétel ID")
                Dim dtTetelAdatok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & iTetelID & " LIMIT 1")

                TervezettFelhasznalasDatuma = pt.MinDate(frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul.Usr_datagridview1.GetValueFromSelectedRows(i, "Tervezett felhasználás dátuma"), TervezettFelhasznalasDatuma)

                ' The unit prices stay 0 unless the two currency values compared below match. In
                ' that case the item's value columns are written as 0.
                Dim dBeszerzesiNettoEgysegar As Double = 0, dBeszerzesiBruttoEgysegar As Double = 0

                'Ha a bizonylat és az adatbázis pénznemei összhangban vannak, akkor számít a bev. nettó egys., egyébként viszont 0-val volt feltöltve a bizonylat, ugyanis nem árbecsléssel megyünk a "hátpúpra".
                If pt.UA(dtTetelAdatok.Rows(0).Item("Pénznem"), 3) = pt.UA(cmb_Penznem.Text, 3) Then
                    dBeszerzesiNettoEgysegar = dtTetelAdatok.Rows(0).Item("Beszerzési nettó egységár")
                    dBeszerzesiBruttoEgysegar = pt.Brutto(dtTetelAdatok.Rows(0).Item("Beszerzési nettó egységár"), dtTetelAdatok.Rows(0).Item("ÁFA kulcs"))
                End If

                Dim dMennyiseg As Double = frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul.Usr_datagridview1.GetIDFromSelectedRows(i, "Mennyiség")
                Dim dMennyisegXEgysegar As Double = dBeszerzesiNettoEgysegar * dMennyiseg
                ' Marks the request row as ordered at database time, in the same transaction as
                ' the insert.
                pt.SQL.Add2Transaction("UPDATE pt_r_rendelesre_feladott_tetelek SET [Kirendelve időpont]=NOW() WHERE [id]=" & pt.Sval(frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul.Usr_datagridview1.GetIDFromSelectedRows(i, "id")))
                ' Sorrend i+1 numbers the new items from 1 in selection order. The value columns
                ' use net price × quantity, with VAT and gross computed from that product and the
                ' item's VAT rate. For example, a unit price of 100 and a quantity of 3 give a net
                ' value of 300.
                pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=" & pt.SqlSzam(i + 1, False) & ",[Kedvezmény szövege]='',[Kedvezmény százalék]=0,[Tétel megnevezés elsődleges]='',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[Egységsúly]=" & pt.SqlSzam(dtTetelAdatok.Rows(0).Item("Egységsúly"), False) & ",[Besorolási szám]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("Besorolási szám"), -1, -1) & "',[Vonalkód]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("Vonalkód"), -1, -1) & "',[Cikkszám]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("Cikkszám"), -1, -1) & "',[EDI kód]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("EDI kód"), -1, -1) & "',[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]='',[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & iTetelID & ",[Tétel megnevezés]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("Megnevezés"), -1, -1) & "',[Mértékegység]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("Mértékegység"), -1, -1) & "',[pt_t_mennyisegiegyseg_id]=" & dtTetelAdatok.Rows(0).Item("pt_t_mennyisegiegyseg_id") & "," & "[Mennyiség]=" & pt.SqlSzam(dMennyiseg, False) & "," & "[Tétel nettó egységár]=" & pt.SqlSzam(dBeszerzesiNettoEgysegar, False) & "," & "[Tétel bruttó egységár]=" & pt.SqlSzam(dBeszerzesiBruttoEgysegar, False) & "," & "[Tétel nettó érték]=" & pt.SqlSzam(dBeszerzesiNettoEgysegar * dMennyiseg, False) & "," & "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Afa(dMennyisegXEgysegar, pt.Sval(dtTetelAdatok.Rows(0).Item("ÁFA kulcs"))), False) & "," & "[Tétel bruttó érték]=" & pt.SqlSzam(pt.Brutto(dMennyisegXEgysegar, pt.Sval(dtTetelAdatok.Rows(0).Item("ÁFA kulcs"))), False) & "," & "[Megjegyzés]=''," & "[pt_t_afakulcs_id]=" & pt.Sval(dtTetelAdatok.Rows(0).Item("pt_t_afakulcs_id")) & "," & "[ÁFA kulcs]=" & pt.SqlSzam(pt.Sval(dtTetelAdatok.Rows(0).Item("ÁFA kulcs")), False) & "," & "[ÁFA neve]='" & pt.SqlT(dtTetelAdatok.Rows(0).Item("ÁFA neve"), -1, -1) & "' " & "")

            Next
            ' The timestamps and inserts for all selected lines are committed together.
            pt.SQL.EndTransaction()

            TeteleketMutat(True)

            ' The deadline picker receives the date built up over the loop.
            dtp_Hatarido.Value = pt.MaxDate(TervezettFelhasznalasDatuma, TervezettFelhasznalasDatuma)

            pt.Dolgozom(Me, False)

        End If

    End Sub

    Private Sub cnmu_TetelekFelvitele_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cnmu_TetelekFelvitele.Opening

    End Sub

End Class
