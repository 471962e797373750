' Item-master maintenance actions for the master-data form: one bulk-inactivates dormant,
' zero-stock items and another zeroes a whole warehouse's stock behind a balancing stock document.
' A few button handlers act only when cSqlTableName names a particular view. A small link opens a
' second copy of this form over the partner item-number view. A checkbox handler keeps net and
' gross price pairs marked together on the data sheet. Most actions follow the same order:
' confirm, call pt.Dolgozom with True, run SQL through pt.SQL, then refresh or report and call
' pt.Dolgozom with False.
Imports System.Windows.Forms
Imports Devart
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    '####################################################################################################
    '####################################################################################################
    '####################################################################################################
    'EGYEDI FUGGVENYEK, TULDEFINIALT FUGGVENYEK ITT ... BEGIN #########################################

    Private Sub lnk_tetelekInaktivalasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_tetelekInaktivalasa.LinkClicked
        ' The date picker defaults to five years before now and becomes the cutoff for both the
        ' last movement date and the last modification time; leaving the dialog with anything but
        ' OK aborts before any SQL runs.
        Dim f_DatumBekeres As New frm_x_DatumBekerese
        f_DatumBekeres.Text = lnk_tetelekInaktivalasa.Text
        f_DatumBekeres.lbl_Datum.Text = "Nap óta nem mozgott:"
        f_DatumBekeres.lbl_Kiir.Text = ""
        f_DatumBekeres.lbl_Kiir.Text &= "A beállított naptári nap óta nem mozgott, készleten nulla mennyiséggel lévő és jelenleg Aktív tételek inaktiválása." & vbCrLf
        f_DatumBekeres.lbl_Kiir.Text &= "Tétel csoport: " & usrcmb_TetelCsoport.Text & vbCrLf
        f_DatumBekeres.dtp_Datum.Value = Now.AddYears(-5)
        If pt.ShowForm(f_DatumBekeres, ToolTip1, Me, sender, True, False) <> DialogResult.OK Then Exit Sub

        'Ez lesz az inaktiválandó tételek halmaza
        Dim tetelek_Inaktivalando As String = ""

        ' The SELECT is kept as text so it can serve twice: first to count the affected rows for
        ' the prompt, then as the IN subquery of the UPDATE.
        tetelek_Inaktivalando &= "SELECT pt_t_tetel.[id] "
        tetelek_Inaktivalando &= "FROM pt_t_tetel "

        ' Latest movement date per item; items with no movement rows get NULL here and still
        ' qualify through the IS NULL test below.
        tetelek_Inaktivalando &= "LEFT JOIN ( "
        tetelek_Inaktivalando &= "SELECT MAX([Kelt]) AS [Kelt], pt_t_tetel_id "
        tetelek_Inaktivalando &= "FROM pt_v_raktar_mozgas_tetel "
        tetelek_Inaktivalando &= "GROUP BY pt_t_tetel_id "
        tetelek_Inaktivalando &= ") AS m ON pt_t_tetel.id=m.pt_t_tetel_id "

        ' Total quantity per item across all stock rows, so an item with +3 in one place and -3 in
        ' another sums to 0 and counts as having no stock.
        tetelek_Inaktivalando &= "LEFT JOIN ( "
        tetelek_Inaktivalando &= "SELECT pt_t_tetel_id, SUM([Mennyiség]) AS [Mennyiség] "
        tetelek_Inaktivalando &= "FROM pt_raktar_keszlet "
        tetelek_Inaktivalando &= "GROUP BY pt_t_tetel_id "
        tetelek_Inaktivalando &= ") as k ON pt_t_tetel.id = k.pt_t_tetel_id "

        ' Example: if an item last moved six years ago, sums to 0 or has no stock rows, is active
        ' and was last modified before the cutoff, it is selected; a movement one day after the
        ' cutoff keeps it out.
        tetelek_Inaktivalando &= "WHERE (m.[Kelt] IS NULL OR m.[Kelt] < '" & pt.SQL.SqlDatum(f_DatumBekeres.dtp_Datum.Value, False, False) & "') "
        tetelek_Inaktivalando &= "AND (k.[Mennyiség] IS NULL OR k.[Mennyiség] = 0) "
        tetelek_Inaktivalando &= "AND pt_t_tetel.[Aktív]=TRUE "
        tetelek_Inaktivalando &= "AND [Utolsó módosítás időpontja] <= '" & pt.SQL.SqlDatum(f_DatumBekeres.dtp_Datum.Value, False, False) & "' "

        ' A selected group id above zero narrows the set to that item group; zero or less leaves
        ' all groups in.
        If usrcmb_TetelCsoport.SelectedValue > 0 Then
            tetelek_Inaktivalando &= "AND [pt_t_tetel_csoport_id]=" & usrcmb_TetelCsoport.SelectedValue & " "
        End If



        ' The count shown in the prompt comes from this query, while the UPDATE re-runs the same
        ' subquery at execution time, so rows changed in between are judged again.
        Dim dt As DataTable = pt.SQL.Sql2DataTable(tetelek_Inaktivalando, False, Nothing)
        If pt_MsgBox.MsgBox(pt.K(lnk_tetelekInaktivalasa.Text) & vbCrLf & "Érintett rekordok száma: " & dt.Rows.Count, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = vbNo Then Exit Sub

        pt.Dolgozom(Me, True)

        Dim sql As String = ""
        sql &= "UPDATE pt_t_tetel SET "
        sql &= "[Aktív] = FALSE,"
        ' Stamping the modification time with NOW() also moves these rows past any later cutoff
        ' chosen on the same day, since the filter needs the modification time to be no later than
        ' the cutoff.
        sql &= "[Utolsó módosítás időpontja] = NOW() "
        sql &= "WHERE id IN ("
        sql &= tetelek_Inaktivalando
        sql &= ")"

        pt.SQL.Sql2Execute(sql, False, -1, True, 60, -1, "", "id")
        ' Reloads the grid so the inactivated items show their new state.
        Usr_datagridview1.AdatFrissites(False)

        pt_MsgBox.MsgBox("Kész: " & lnk_tetelekInaktivalasa.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        pt.Dolgozom(Me, False)

    End Sub


    ''' <summary>
    ''' Only the item view opens the default fee items editor; other tables ignore this button.
    ''' </summary>
    Private Sub cmd_Extra14_Click(sender As Object, e As EventArgs) Handles cmd_Extra14.Click
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                pt_drs.AlapertelmezettDijtetelekSzerkesztese(Me, sender)
        End Select

    End Sub

    ''' <summary>
    ''' On the item view a double click shows the barcode printing menu attached to the button
    ''' instead of running its click action.
    ''' </summary>
    Private Sub cmd_Extra6_DoubleClick(sender As Object, e As System.EventArgs) Handles cmd_Extra6.DoubleClick
        If cSqlTableName = "pt_v_t_tetel" Then
            pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_VonalkodNyomtatas, True)
        End If
    End Sub

    Private Sub PartneroldaliCikkszámokImportálásaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim Txt As String = ""

        Txt &= "Ezzel a funkcióval a tételek alá beimportálhatóak a partneroldali cikkszámok."
    End Sub

    ''' <summary>
    ''' Opens a new instance of this same form over the partner item-number view, with an input
    ''' layout built here element by element.
    ''' </summary>
    Private Sub lnk_Extra11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Extra11.LinkClicked
        Dim vFrmT_TetelParancs As New frm_t_Torzskarbantarto
        Dim vFrmT_Fginput As frm_t_Torzskarbantarto.FormInputElem : vFrmT_Fginput = Nothing

        vFrmT_TetelParancs.Usr_lbl_leiras.Szoveg = ToolTip1.GetToolTip(sender)

        ' The single element variable is reused for every field, so any member not set again keeps
        ' what the previous field set; for example, the variable still has the mandatory flag from
        ' the fields above when it reaches "Cikkszám".
        vFrmT_Fginput.cText = "Számlázási név"
        vFrmT_Fginput.cKontroll = eFGInputKontroll.Combo_Keresovel
        vFrmT_Fginput.cComboboxKeresovelTipus = 0
        vFrmT_Fginput.cComboBox_SqlIdCel = "pt_t_ugyfel_id"
        vFrmT_Fginput.lElrejteniImportban = False
        vFrmT_Fginput.lKotelezo = True
        vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)

        vFrmT_Fginput.cText = "Megnevezés"
        vFrmT_Fginput.cKontroll = eFGInputKontroll.Combo_Keresovel
        vFrmT_Fginput.cComboboxKeresovelTipus = 1
        vFrmT_Fginput.cComboBox_SqlIdCel = "pt_t_tetel_id"
        vFrmT_Fginput.lKotelezo = True
        vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)

        ' The EDI code field is added only when module 100 is available.
        If pt.VanIlyenModul(100, False) Then
            vFrmT_Fginput.cText = "EDI kód"
            vFrmT_Fginput.cKontroll = eFGInputKontroll.TextBox
            vFrmT_Fginput.nTextBox_Maxlength = 50
            vFrmT_Fginput.lKotelezo = True
            vFrmT_Fginput.lElrejteniAdatlapon = True
            vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)
        End If

        vFrmT_Fginput.cText = "Cikkszám"
        vFrmT_Fginput.cKontroll = eFGInputKontroll.TextBox
        vFrmT_Fginput.nTextBox_Maxlength = 50
        vFrmT_Fginput.lElrejteniAdatlapon = True
        vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)

        vFrmT_Fginput.cText = "Partner oldali cikkszám"
        vFrmT_Fginput.cKontroll = eFGInputKontroll.TextBox
        vFrmT_Fginput.lElrejteniImportban = False
        vFrmT_Fginput.nTextBox_Maxlength = 50
        vFrmT_Fginput.lKotelezo = True
        vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)

        ' When the "id" element is added, only its caption has been changed, so every other member
        ' of the variable still holds the values set for "Partner oldali cikkszám".
        vFrmT_Fginput.cText = "id"
        vFrmT_TetelParancs.AddFormInputElem(vFrmT_Fginput)

        vFrmT_TetelParancs.cSqlTableName = "pt_v_t_tetel_partner_cikkszam"

        ' Shown with different flags from the date dialog above, and the result is not checked,
        ' since this form only edits data.
        pt.ShowForm(vFrmT_TetelParancs, vFrmT_TetelParancs.ToolTip1, Me, sender, False, True)
    End Sub

    ''' <summary>
    ''' Keeps the link's visibility in step with its button, so hiding the button also hides the
    ''' link.
    ''' </summary>
    Private Sub cmd_Extra11_VisibleChanged(sender As Object, e As EventArgs) Handles cmd_Extra11.VisibleChanged
        Me.lnk_Extra11.Visible = Me.cmd_Extra11.Visible
    End Sub

    ''' <summary>
    ''' Zeroes every stock quantity of the warehouse selected in the grid and records the change as
    ''' one stock document, so the history shows where the stock went.
    ''' </summary>
    Private Sub RaktárKészleténekNulláraÁllításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárKészleténekNulláraÁllításaToolStripMenuItem.Click
        Dim ID As Integer = Usr_datagridview1.GetID("id")
        ' No selected row (id of zero or less) means there is nothing to act on.
        If ID <= 0 Then Exit Sub

        Dim sP1 As String = ""
        Dim sP2 As String = ""
        Dim dtDtRa As DataTable
        Dim dtRa As DataTable
        Dim RaBizonylatSorszama As String
        Dim RaBizonylatSorszamaId As Integer
        Dim i1, i2 As Integer

        sP1 &= "Ez a funkció NEM törli a raktárban fellelhető tételeket, hanem a mennyiségüket állítja nullára. "
        sP1 &= "A művelettel létrejön egy raktár bizonylat is, melyen pont akkora mennyiségek szerepelnek, hogy a készlet végeredménye nulla lesz. " & vbCrLf
        sP1 &= "Akkor hasznos ez a művelet, ha a raktár készlet jellemzően nem megbízható, egyzserűbb kinullázni vagy a leltározást korrekciós mennyiségek megadásával szeretnénk felrögzíteni a mennyiséggel szemben." & vbCrLf & vbCrLf
        sP1 &= pt.K(RaktárKészleténekNulláraÁllításaToolStripMenuItem.Text)

        If pt_MsgBox.MsgBox(sP1, MsgBoxStyle.Question + MsgBoxStyle.YesNo, RaktárKészleténekNulláraÁllításaToolStripMenuItem.Text) = MsgBoxResult.Yes Then


            pt.Dolgozom(Me, True)

            ' Every current stock row of the warehouse is read first, ordered by id, because each
            ' becomes one item row of the document.
            dtDtRa = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_keszlet WHERE [pt_t_raktarak_id]=" & ID & " ORDER BY [id]", False, Nothing)  '   Megnézem, hogy népli-e legalább 1 tétel a vonatkozó raktárból.
            If dtDtRa.Rows.Count = 0 Then
                pt_MsgBox.MsgBox("A kiválasztott raktárban egyetlen tételsor sincs!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, RaktárKészleténekNulláraÁllításaToolStripMenuItem.Text)
            Else

                ' The warehouse record supplies the address copied into the document header.
                dtRa = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & ID & " LIMIT 1", False, Nothing)
                RaBizonylatSorszama = ""
                RaBizonylatSorszamaId = 0
                ' Header, item rows and the two DELETEs are queued into one transaction opened
                ' here and closed by EndTransaction below.
                pt.SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
                pt.frm_Main_ref.ProgressBarStart(dtDtRa.Rows.Count, "", False)
                ' Fills RaBizonylatSorszamaId and RaBizonylatSorszama with the next document
                ' serial for this warehouse and the current time; both go into the header below.
                pt.RaktarKovetkezoBizonylatSorszama(ID, pt.Snow(False, False), RaBizonylatSorszamaId, RaBizonylatSorszama)
                ' Header with no partner, all amounts zero, rate 1 and both currency fields taken
                ' from the company's bookkeeping currency.
                sP1 = "INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE,"
                sP1 &= "[Kelt]='" & pt.SQL.SqlDatum(pt.Snow(False, False), False, True) & "',"
                sP1 &= "[Alap pt_t_raktarak_id]=" & ID & ","
                sP1 &= "[Alap raktár címe]='" & pt.SqlT(dtRa.Rows(0)("Raktár címe"), -1, -1) & "',"
                sP1 &= "[Irány]=1,"                                                                                     'Be.
                sP1 &= "[Partner pt_t_ugyfel_id]=0,"
                sP1 &= "[Partner ügyfél neve]='',"
                sP1 &= "[Partner pt_t_raktarak_id]=0,"
                sP1 &= "[Partner raktár címe]='',"
                sP1 &= "[Pénznem]='" & pt.SqlT(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), -1, -1) & "',"
                sP1 &= "[Pénznem KV]='" & pt.SqlT(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), -1, -1) & "',"
                sP1 &= "[Bizonylat sorszáma]='" & RaBizonylatSorszama & "',"
                sP1 &= "[Sorszám]=" & RaBizonylatSorszamaId & ","
                sP1 &= "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & ","
                sP1 &= "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok("id") & ","
                sP1 &= "[Bizonylat nettó érték]=" & 0 & ","
                sP1 &= "[Bizonylat ÁFA érték]=" & 0 & ","
                sP1 &= "[Bizonylat bruttó érték]=" & 0 & ","
                sP1 &= "[Árfolyam]=1,"
                sP1 &= "[Bizonylat nettó érték HUF]=" & 0 & ","
                sP1 &= "[Bizonylat bruttó érték HUF]=" & 0 & ","
                sP1 &= "[Bizonylat megjegyzés]='Raktár készlet mennyiségek nullázása.',"
                sP1 &= "[Célraktár bevételezte]=TRUE"
                ' i2 receives the header id, which links every item row inserted in the loop below
                ' to this header.
                pt.SQL.Add2Transaction(sP1, i2, -1, False, "id")

                ' The progress bar counts one step per stock row, matching the total given to
                ' ProgressBarStart.
                For i1 = 0 To dtDtRa.Rows.Count - 1
                    pt.frm_Main_ref.ProgressBarLepj()
                    sP2 = "INSERT INTO pt_raktar_mozgas_tetel SET "
                    sP2 &= "[pt_raktar_mozgas_fej_id]=" & i2 & ","
                    sP2 &= "[Tétel megnevezés]='" & pt.SqlT(dtDtRa.Rows(i1)("Megnevezés"), -1, -1) & "',"
                    sP2 &= "[pt_t_tetel_id]=" & dtDtRa.Rows(i1)("pt_t_tetel_id") & ","
                    sP2 &= "[pt_t_raktarak_polchely_id]=" & dtDtRa.Rows(i1)("pt_t_raktarak_polchely_id") & ","
                    sP2 &= "[Mértékegység]='" & pt.SqlT(dtDtRa.Rows(i1)("Mértékegység"), -1, -1) & "',"
                    ' The row's current quantity is written as the movement amount, so the
                    ' document accounts for exactly what the stock held; a row of 7 pieces
                    ' produces a row with quantity 7.
                    sP2 &= "[Mennyiség]=" & pt.SqlSzam(dtDtRa.Rows(i1)("Mennyiség"), False) & ","
                    ' The new-stock value is whatever KeszletModosit returns for this warehouse,
                    ' item and quantity, computed while the row is built.
                    sP2 &= "[Új készlet]=" & pt.SqlSzam(pt_raktar.KeszletModosit(ID, dtDtRa.Rows(i1)("pt_t_tetel_id"), dtDtRa.Rows(i1)("Mennyiség"), Nothing, DateTime.MinValue, "", -1, -1), False) & ","
                    sP2 &= "[Cikkszám]='" & pt.SqlT(dtDtRa.Rows(i1)("Cikkszám"), -1, -1) & "',"
                    ' All prices and values are zero, matching the zero totals in the header.
                    sP2 &= "[Tétel nettó egységár]=" & "0" & ","
                    sP2 &= "[Tétel bruttó egységár]=" & "0" & ","
                    sP2 &= "[Tétel nettó érték]=" & "0" & ","
                    sP2 &= "[Tétel ÁFA érték]=" & "0" & ","
                    sP2 &= "[Tétel bruttó érték]=" & "0" & ","
                    sP2 &= "[Tétel megjegyzés]='',"
                    sP2 &= "[ÁFA kulcs]=" & pt.SqlSzam(pt.Sval(dtDtRa.Rows(i1)("ÁFA kulcs")), False) & ","
                    sP2 &= "[ÁFA neve]='" & pt.SqlT(dtDtRa.Rows(i1)("ÁFA neve"), -1, -1) & "'"
                    pt.SQL.Add2Transaction(sP2, -1, -1, False, "id")
                Next

                'Összes lejárati dátumnak kivenni
                pt.SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE pt_raktar_keszlet_id IN (SELECT [id] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & ID & " )", -1, -1, False, "id")
                'Összes gyári számnak ki venni
                pt.SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet_gyariszam WHERE pt_raktar_keszlet_id IN (SELECT [id] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & ID & " )", -1, -1, False, "id")
                'Végül az összes raktárt kinullázom
                pt.SQL.Sql2Execute("UPDATE pt_raktar_keszlet SET [Mennyiség]=0 WHERE [pt_t_raktarak_id]=" & ID, False, -1, True, 60, -1, "", "id")

                pt.SQL.EndTransaction()
                pt.frm_Main_ref.ProgressBarStop("", False)
            End If
            ' The busy state is cleared on both branches, including when the warehouse had no
            ' stock rows.
            pt.Dolgozom(Me, False)
        End If


    End Sub

    ''' <summary>
    ''' Ties the modification checkboxes of a net price and its gross price together, so marking one
    ''' for modification marks the other and unmarking one unmarks both.
    ''' </summary>
    Private Sub Chk_modositasra_jelolve_CheckedChanged(sender As Object, e As EventArgs)
        'Ha vmelyik checkboxon állítás van, akkor az ellenkező irányhoz rendelt checkboxoon is be kel állítani, ha ki, akkor ki.
        Dim chk As CheckBox = DirectCast(sender, CheckBox)
        ' The checkbox sits on the data sheet form, which is searched by name for the partner
        ' checkbox.
        Dim Adatlap As frm_t_Torzskarbantarto_Adatlap = chk.FindForm

        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                ' The checkbox's Tag holds its index in k_mind, from which the field caption is
                ' read.
                Select Case k_mind(chk.Tag).cText
                    Case "Eladási bruttó egységár"
                        ' The partner's control name is the fixed prefix plus the index of the
                        ' matching caption in k_mind.
                        Dim c_Modositasra_jelolve As CheckBox = pt.GetControl(Adatlap, "chk_modositasra_jelolve_" & K_Mind_Text2Index("Eladási nettó egységár")) : c_Modositasra_jelolve.Checked = chk.Checked
                    Case "Eladási nettó egységár"
                        Dim c_Modositasra_jelolve As CheckBox = pt.GetControl(Adatlap, "chk_modositasra_jelolve_" & K_Mind_Text2Index("Eladási bruttó egységár")) : c_Modositasra_jelolve.Checked = chk.Checked
                End Select

            ' The discount-price view uses the same pairing for its net and gross discount prices.
            Case "pt_v_t_tetel_akciosar"
                Select Case k_mind(chk.Tag).cText
                    Case "Akciós ár bruttó"
                        Dim c_Modositasra_jelolve As CheckBox = pt.GetControl(Adatlap, "chk_modositasra_jelolve_" & K_Mind_Text2Index("Akciós ár nettó")) : c_Modositasra_jelolve.Checked = chk.Checked
                    Case "Akciós ár nettó"
                        ' If the partner box also uses this handler, setting it raises its own
                        ' event, which sets this box to the value it already holds; CheckedChanged
                        ' is raised only on a change, so the pair stops there.
                        Dim c_Modositasra_jelolve As CheckBox = pt.GetControl(Adatlap, "chk_modositasra_jelolve_" & K_Mind_Text2Index("Akciós ár bruttó")) : c_Modositasra_jelolve.Checked = chk.Checked
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Linear search by caption that returns the first matching index in k_mind, or -1 when no
    ''' element has that caption.
    ''' </summary>
    Private Function K_Mind_Text2Index(cText As String) As Integer
        For i = 0 To UBound(k_mind)
            If k_mind(i).cText = cText Then Return i
        Next
        Return -1
    End Function


    Private Sub pnl_BalOldaliGombok_Paint(sender As Object, e As PaintEventArgs) Handles pnl_BalOldaliGombok.Paint

    End Sub

    Private Sub cmd_Extra1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Extra1.LocationChanged

    End Sub

    'EGYEDI FUGGVENYEK, TULDEFINIALT FUGGVENYEK ITT ... END ###########################################
    '####################################################################################################
    '####################################################################################################
    '####################################################################################################

End Class
