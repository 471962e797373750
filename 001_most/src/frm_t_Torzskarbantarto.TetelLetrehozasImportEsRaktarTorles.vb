' Menu and button handlers for an item and warehouse maintenance form. They create missing item
' records from document lines, load a Car/Truck/Van division code and official list prices from
' text files, empty the warehouse movement tables, and open button menus, webshop downloads and a
' PRICAT export. The handlers share the same sequence: pt.Dolgozom marks the form busy and the
' main form's progress bar is started, stepped once per item and stopped. Database writes run
' through pt.SQL; the two error-trapping handlers wrap them in BeginTransaction, EndTransaction
' and, on error, CancelTransaction. After a change is committed, the grid is reloaded with
' Usr_datagridview1.AdatFrissites.
Imports System.IO

Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recreates item master records for item ids that document lines reference but pt_t_tetel no
    ''' longer contains.
    ''' </summary>
    Private Sub TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Click

        ' Any runtime error jumps to hiba, which cancels the transaction, clears the busy state
        ' and stops the progress bar.
        On Error GoTo hiba

        pt.Dolgozom(Me, True)

        ' The left join with coalesce(pt_t_tetel.id,0)=0 keeps only document-line item ids that
        ' have no matching master row, and distinct lists each such id once.
        Dim dtBizonylat As DataTable = pt.SQL.Sql2DataTable("select distinct pt_t_tetel.id AS torzsben, pt_m_bizonylat_tetel.pt_t_tetel_id from pt_m_bizonylat_tetel left join pt_t_tetel ON pt_t_tetel.id=pt_m_bizonylat_tetel.pt_t_tetel_id where coalesce(pt_t_tetel.id,0)=0")

        pt.Dolgozom(Me, False)

        ' The confirmation shows how many ids were found; answering No leaves the data untouched.
        If pt_MsgBox.MsgBox(
            TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.ToolTipText & vbCrLf &
            "Érintett tételek száma " & dtBizonylat.Rows.Count & vbCrLf &
            "Indulhat a feldolgozás?",
            vbQuestion + vbYesNo, TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Text) = vbYes Then

            pt.frm_Main_ref.ProgressBarStart(dtBizonylat.Rows.Count, TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Text)

            ' Every created item gets the first default VAT key, so the handler stops before the
            ' transaction if none is set; Err.Raise goes to hiba.
            Dim dtAfa As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [Alapértelmezett]=TRUE")
            If dtAfa.Rows.Count = 0 Then
                Err.Raise(1, , "Nincs beállítva alapértelmezett ÁFA kulcs.")
            End If

            pt.SQL.BeginTransaction(TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Text)

            For i As Integer = 0 To dtBizonylat.Rows.Count - 1
                pt.frm_Main_ref.ProgressBarLepj()
                Dim dt As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_m_bizonylat_tetel WHERE [pt_t_tetel_id]=" & dtBizonylat.Rows(i)("pt_t_tetel_id") & " " &
                                                                        "ORDER BY [id]")
                Dim utolsotetelsor As Int32 = dt.Rows.Count - 1
                ' If an item with the same name already exists (ILIKE compares
                ' case-insensitively), no insert is made for this id.
                Dim dtTetel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [Megnevezés] ILIKE '" & pt.SqlT(dt.Rows(utolsotetelsor)("Tétel megnevezés")) & "' LIMIT 1")

                ' The newest inbound movement (Irány=1, highest id) for the id supplies the
                ' purchase net unit price; if there is none, the price stays 0.
                Dim dtBesz As DataTable = pt.SQL.Sql2DataTable("SELECT *" &
                                                               "FROM pt_v_raktar_mozgas_tetel " &
                                                               "WHERE [pt_t_tetel_id]=" & dt.Rows(0)("pt_t_tetel_id") & " " &
                                                               "AND [Irány]=1 " &
                                                               "ORDER BY [id] DESC " &
                                                               "LIMIT 1")

                Dim nBeszerzesiAr As Double = 0
                If dtBesz.Rows.Count > 0 Then
                    nBeszerzesiAr = dtBesz.Rows(0)("Tétel nettó egységár")
                End If
                If dtTetel.Rows.Count = 0 Then
                    ' The insert reuses the missing id, so the existing document lines point to a
                    ' valid item again. The currency is fixed to HUF.
                    pt.SQL.Sql2Execute("INSERT INTO pt_t_tetel SET [id]=" & dt.Rows(0)("pt_t_tetel_id") & "," &
                                       "[Megnevezés]='" & pt.SqlT(dt.Rows(utolsotetelsor)("Tétel megnevezés")) & "'," &
                                       "[pt_t_mennyisegiegyseg_id]=" & dt.Rows(utolsotetelsor)("pt_t_mennyisegiegyseg_id") & "," &
                                       "[pt_t_afakulcs_id]=" & dtAfa.Rows(0)("id") & "," &
                                       "[Utolsó módosítás időpontja]=NOW()," &
                                       "[Besorolási szám]='" & pt.SqlT(dt.Rows(utolsotetelsor)("Besorolási szám")) & "'," &
                                       "[Cikkszám]='" & pt.SqlT(dt.Rows(utolsotetelsor)("Cikkszám")) & "'," &
                                       "[Eladási nettó egységár]=" & pt.SqlSzam(dt.Rows(utolsotetelsor)("Tétel nettó egységár")) & "," &
                                       "[Eladási bruttó egységár]=" & pt.SqlSzam(dt.Rows(utolsotetelsor)("Tétel bruttó egységár")) & "," &
                                       "[Beszerzési nettó egységár]=" & pt.SqlSzam(nBeszerzesiAr) & "," &
                                       "[Pénznem]='HUF'," &
                                       "[Vonalkód]='" & pt.SqlT(dt.Rows(utolsotetelsor)("Vonalkód")) & "'" &
                                       "")
                End If
            Next
            ' The grid refresh and the success message run only when the commit succeeds; the busy
            ' state and progress bar are cleared either way.
            If pt.SQL.EndTransaction() Then
                Usr_datagridview1.AdatFrissites(False)
                pt.Dolgozom(Me, False)

                pt_MsgBox.MsgBox("Kész: " & TételekLétrehozásaBizonylatokAlapjánSOLDAFENToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)
            End If
            pt.Dolgozom(Me, False)
            pt.frm_Main_ref.ProgressBarStop()
        End If
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
hiba:
        pt.SQL.CancelTransaction()
        pt.Dolgozom(Me, False)
        pt.frm_Main_ref.ProgressBarStop()
        pt.HibaUz("Tételek létrehozása nem sikerült.", Err.GetException)
    End Sub

    ''' <summary>
    ''' Acts only when the form shows pt_v_t_tetel, and then shows the webshop menu for this button.
    ''' </summary>
    Private Sub cmd_Extra10_Click(sender As Object, e As EventArgs) Handles cmd_Extra10.Click

        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_WebaruhazIllesztesek)
        End Select
    End Sub

    Private Sub TételekLetöltéseWebáruházbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételekLetöltéseWebáruházbólToolStripMenuItem.Click
        ' The date defaults to one week ago and can be chosen from ten years ago up to now. The
        ' grid is reloaded only if the download reports success.
        Dim nDate As Date = Now.AddDays(-7)
        If pt.DatumBekerese(
                TételekLetöltéseWebáruházbólToolStripMenuItem.ToolTipText & vbCrLf &
                "A meghatározott dátum után a weben módosított termékek kerülnek be a lekérésbe.",
                Now.AddYears(-10),
                Now,
                nDate) Then
            If pt_webaruhaz_illesztes.TetelekLetolteseWebaruhazbol(nDate) Then
                Usr_datagridview1.AdatFrissites(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the partner-side article number editor only when the current row has a positive item
    ''' id, then reloads the grid after the form returns.
    ''' </summary>
    Private Sub cmd_Extra11_Click(sender As Object, e As EventArgs) Handles cmd_Extra11.Click
        If Usr_datagridview1.GetID("Tétel ID") > 0 Then
            Select Case cSqlTableName
                Case "pt_v_t_tetel"
                    Dim frm As New frm_t_Torzskarbantarto_PartnerOldaliCikkszamok
                    frm.nPt_t_tetel_id = Usr_datagridview1.GetID("Tétel ID")
                    pt.ShowForm(frm, ToolTip1, Me, sender, True)
                    Usr_datagridview1.AdatFrissites(False)
            End Select
        End If
    End Sub

    Private Sub cmnu_BizonylatKitoltes_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_BizonylatKitoltes.Opening

    End Sub

    ''' <summary>
    ''' Each filter checkbox reloads the grid through Fillgrid so that its new state takes effect.
    ''' </summary>
    Private Sub chk_Aktiv_CheckStateChanged(sender As Object, e As EventArgs)
        Fillgrid()
    End Sub

    ''' <summary>
    ''' The reload happens in the CheckStateChanged handler below; this one is empty.
    ''' </summary>
    Private Sub chk_NemNullaEladásiArak_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NemNullaEladásiArak.CheckedChanged

    End Sub

    Private Sub chk_NemNullaEladásiArak_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_NemNullaEladásiArak.CheckStateChanged
        Fillgrid()
    End Sub

    Private Sub chk_MinimumKeszletBeallitva_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_MinimumKeszletBeallitva.CheckStateChanged
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Reads the chosen text file line by line. Each line starting with &lt;SET&gt; whose
    ''' &lt;DVC&gt; value maps to C, T or V gives a division name. That name is written into the
    ''' custom-field row of every item whose article number starts with the &lt;CP1&gt; value
    ''' followed by a slash. A custom-field row is inserted when the item has none. No transaction
    ''' is used, so each statement is applied on its own.
    ''' </summary>
    Private Sub CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Click
        Dim cOpenFajlNev As String
        With New Windows.Forms.OpenFileDialog
            If .ShowDialog = DialogResult.OK Then
                cOpenFajlNev = .FileName

                pt.Dolgozom(Me, True)

                Dim nIndex As Integer
                Dim cDiv As String
                Dim cArray As String
                Dim dt1, dt2 As DataTable
                Dim cItemID As String
                Dim cSQL As String

                ' The file is read once in advance to count its lines, which gives the progress
                ' bar its range.
                Dim nXpartAllomanySorokSzama As Integer = pt.SorokSzamaTextfileban(cOpenFajlNev)
                Dim nXpartAllomanySorSzamlalo As Integer = 0

                pt.frm_Main_ref.ProgressBarStart(nXpartAllomanySorokSzama)

                Using TextStreamInput As StreamReader = New StreamReader(cOpenFajlNev)

                    While Not TextStreamInput.EndOfStream

                        pt.frm_Main_ref.ProgressBarLepj()
                        nXpartAllomanySorSzamlalo += 1
                        ' DoEvents runs on every line except each hundredth one.
                        If nXpartAllomanySorSzamlalo Mod 100 <> 0 Then
                            Application.DoEvents()
                        End If

                        cArray = TextStreamInput.ReadLine
                        cDiv = ""
                        If pt.SLeft(cArray, 5) = "<SET>" Then
                            nIndex = InStr(cArray, "<DVC>")
                            ' InStr gives the position of the "<" of the five-character "<DVC>"
                            ' tag, so nIndex+6 reads the second character after the tag. If the
                            ' tag is missing, nIndex is 0 and the sixth character of the line is
                            ' read. Any letter other than C, T or V leaves cDiv empty, and the
                            ' line is ignored.
                            Select Case Mid(cArray, nIndex + 6, 1)
                                Case "C"
                                    cDiv = "Car"
                                Case "T"
                                    cDiv = "Truck"
                                Case "V"
                                    cDiv = "Van"
                            End Select

                            If cDiv <> "" Then
                                ' This takes the text between <CP1> and </CP1>. For example, with
                                ' <CP1> at position 20 in "<CP1>AB12</CP1>", the start is 25,
                                ' </CP1> is at 29 and the length is 29-20-5 = 4, giving "AB12".
                                cItemID = Mid(cArray, InStr(cArray, "<CP1>") + 5, InStr(cArray, "</CP1>") - InStr(cArray, "<CP1>") - 5)
                                ' The pattern value/% matches only article numbers that continue
                                ' with a slash after the value, not the bare value.
                                dt1 = pt.SQL.Sql2DataTable("SELECT [id] " &
                                                           "FROM pt_t_tetel " &
                                                           "WHERE [Cikkszám] LIKE '" & pt.SqlT(cItemID) & "/%'")

                                For j As Integer = 0 To dt1.Rows.Count - 1
                                    ' Because of LIMIT 1, Rows.Count is 0 or 1, which decides
                                    ' between insert and update below.
                                    dt2 = pt.SQL.Sql2DataTableTranzakcioban("SELECT [egyedimezo_id] " &
                                                                        "FROM pt_t_tetel_egyedimezo " &
                                                                        "WHERE egyedimezo_pt_t_tetel_id=" & dt1.Rows(j)("id") &
                                                                        " LIMIT 1")

                                    cSQL = ""

                                    If dt2.Rows.Count = 0 Then
                                        cSQL += "INSERT INTO pt_t_tetel_egyedimezo SET "
                                        cSQL += "[egyedimezo_pt_t_tetel_id]=" & dt1.Rows(j)("id") & ","
                                    Else
                                        cSQL += "UPDATE pt_t_tetel_egyedimezo SET "
                                    End If
                                    cSQL += "[Diviziós kód]='" & cDiv & "' "

                                    ' The WHERE clause is added only for the update, targeting the
                                    ' existing custom-field row.
                                    If dt2.Rows.Count = 1 Then
                                        cSQL += "WHERE [egyedimezo_id]=" & dt2.Rows(0)("egyedimezo_id")
                                    End If
                                    pt.SQL.Sql2Execute(cSQL, False, -1, True, 60, -1, "", "egyedimezo_id")
                                Next
                            End If
                        End If
                    End While  ' While Not .EndOfStream
                End Using
                pt.frm_Main_ref.ProgressBarStop()

                pt.Dolgozom(Me, False)
                pt_MsgBox.MsgBox("Kész: " & CarTruckVanBesorolásFeltöltéseXpartÁllománybólToolStripMenuItem.Text, MsgBoxStyle.Information)
            End If    ' If .ShowDialog = DialogResult.OK Then
        End With   ' With New OpenFileDialog
    End Sub

    ''' <summary>
    ''' Opens the partial clearing form for the warehouse id of the current grid row.
    ''' </summary>
    Private Sub KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiválasztottRaktárralKapcsolatosRészlegesTörlésToolStripMenuItem.Click
        Dim frm As New frm_t_raktarak_urites
        frm.nPt_t_raktarak_id = Usr_datagridview1.GetID("id")
        pt.ShowForm(frm, ToolTip1, Me, sender, True, True)
    End Sub

    ''' <summary>
    ''' Toggles masking on the text box registered in k_mind under the button's Tag: "*" hides the
    ''' text and the empty value shows it.
    ''' </summary>
    Sub JelszoMegtekinthetoAdatlapon_klikk(sender As Object, e As EventArgs)
        Dim mj As Button = DirectCast(sender, System.Windows.Forms.Button)
        Dim mjText As System.Windows.Forms.TextBox = k_mind(mj.Tag).cControlReferencia_Inputelem
        If mjText.PasswordChar = "*" Then
            mjText.PasswordChar = ""
        Else
            mjText.PasswordChar = "*"
        End If
    End Sub

    Private Sub MindenRaktárraVonatkozóTörlésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MindenRaktárraVonatkozóTörlésToolStripMenuItem.Click
        ' After confirmation, empties the stock reservation and inventory sheet tables. It then
        ' calls NezetekLetrehozasaFrissitese(True) and IndexekTorlese, truncates movement lines
        ' before movement headers, and calls Indexeles(False) afterwards. No transaction or error
        ' trap surrounds these steps.
        If pt_MsgBox.MsgBox(pt.K(MindenRaktárraVonatkozóTörlésToolStripMenuItem.Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            pt.Dolgozom(Me, True)

            pt.SQL.Sql2Execute("TRUNCATE TABLE pt_gy_keszlet_foglalas")
            pt.SQL.Sql2Execute("TRUNCATE TABLE pt_raktar_leltariv_rogzitese")

            pt.SQL.NezetekLetrehozasaFrissitese(True)
            pt.SQL.IndexekTorlese()

            pt.SQL.Sql2Execute("TRUNCATE TABLE pt_raktar_mozgas_tetel")
            pt.SQL.Sql2Execute("TRUNCATE TABLE pt_raktar_mozgas_fej")

            pt.SQL.Indexeles(False)

            pt.Dolgozom(Me, False)
            pt_MsgBox.MsgBox("Kész: " & MindenRaktárraVonatkozóTörlésToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)

        End If

    End Sub

    Private Sub chk_Szolgaltatas_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub chk_Szolgaltatas_CheckStateChanged(sender As Object, e As EventArgs)
        Fillgrid()
    End Sub

    Private Sub TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételtörzsLetöltéseÉsvagyFrissítéseWebáruházbólToolStripMenuItem.Click
        pt_webaruhaz_illesztes.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból()
    End Sub


#Disable Warning IDE0060
    ''' <summary>
    ''' The menu entry for deleting unused items is enabled only when the form's delete button is
    ''' enabled.
    ''' </summary>
    Private Sub cmd_Extra12_Click(sender As Object, e As EventArgs) Handles cmd_Extra12.Click


        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                NemHasználtTételekTörléseToolStripMenuItem.Enabled = cmd_Torles.Enabled
                pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_TeteltorzsAdatminoseg)
        End Select

    End Sub


    Private Sub cmd_Extra13_Click(sender As Object, e As EventArgs) Handles cmd_Extra13.Click
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                ' If no row is selected after this call, the EDI menu is not shown.
                Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
                If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
                    Return
                End If
                pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_EDI)
        End Select
    End Sub

    Private Sub PRICATKüldésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PRICATKüldésToolStripMenuItem.Click
        Dim c As New cls_Edifact
        Dim EdifactXml As String
        ' An empty result means nothing was produced, so no save dialog appears. Otherwise the
        ' text is saved as UTF-8 and its folder is opened.
        EdifactXml = c.PRICAT_Letrehoz()
        If EdifactXml <> "" Then
            Dim dialog As New SaveFileDialog
            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                System.IO.File.WriteAllText(dialog.FileName, EdifactXml, System.Text.Encoding.UTF8)
                pt.FajltTartalmazoMappaNyitasa(dialog.FileName)
            End If
        End If
    End Sub

    Private Sub HivatalosListaárImportálásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HivatalosListaárImportálásaToolStripMenuItem.Click
        ' Errors jump to hiba, which rolls back every queued update.
        On Error GoTo hiba

        Dim szoveg As String = ""
        szoveg &= HivatalosListaárImportálásaToolStripMenuItem.Text & vbCrLf
        szoveg &= "Az importálás UTF8 kódolású tabulátorral tagolt szöveges fájlból lehetséges. Szükséges oszlopok: cikkszám, hivatalos listaár. Az első sor fejléc sor, nem kerül feldolgozásra." & vbCrLf
        szoveg &= "" & vbCrLf
        szoveg &= "Folytatás a fájl kiválasztásával?"
        If pt_MsgBox.MsgBox(szoveg, vbQuestion + vbYesNo, Me.Text) = vbYes Then
            With New OpenFileDialog
                If .ShowDialog = vbOK Then
                    pt.Dolgozom(Me, True)

                    Dim id As Integer
                    Dim SorokSzama As Integer = 0
                    Dim ModositottTetelekSzama As Integer = 0
                    ' Splitting on CRLF makes sor(0) the header, which the loop skips by starting
                    ' at 1. For example, "hdr" CRLF "A1" TAB "100" CRLF gives three elements: the
                    ' header, one data line and an empty last element. UBound is therefore 2, and
                    ' the empty element is skipped by the column check.
                    Dim sor() As String = Split(IO.File.ReadAllText(.FileName), vbCrLf)
                    pt.frm_Main_ref.ProgressBarStart(UBound(sor))
                    pt.SQL.BeginTransaction()
                    For i As Integer = 1 To UBound(sor)
                        pt.frm_Main_ref.ProgressBarLepj()
                        Dim oszlop() As String = Split(sor(i), vbTab)
                        ' Only lines with exactly one tab, giving an article number and a price,
                        ' are used; lines with more columns are ignored.
                        If UBound(oszlop) = 1 Then
                            Dim sql As String = ""
                            sql &= "UPDATE pt_t_tetel SET "
                            sql &= "[Hivatalos listaár]=" & pt.SqlSzam(oszlop(1)) & ","
                            sql &= "[Utolsó módosítás időpontja]=NOW() "
                            sql &= "WHERE [Cikkszám]='" & pt.SqlT(oszlop(0)) & "' "
                            ' Lines with a blank article number are not queued, even though their
                            ' SQL was built.
                            If pt.Strim(oszlop(0)) <> "" Then
                                ' The value Add2Transaction leaves in id is added to the count
                                ' reported to the user.
                                pt.SQL.Add2Transaction(sql, -1, id)
                                ModositottTetelekSzama += id
                            End If
                        End If
                    Next i
                    ' The completion message and count appear only if the commit succeeds.
                    If pt.SQL.EndTransaction Then
                        pt_MsgBox.MsgBox("Kész: " & HivatalosListaárImportálásaToolStripMenuItem.Text & vbCrLf &
                                        "Módosított tételek száma: " & ModositottTetelekSzama, MsgBoxStyle.Information, Me.Text)
                    End If
                    pt.frm_Main_ref.ProgressBarStop()
                    pt.Dolgozom(Me, False)

                End If
            End With
        End If
        Exit Sub
' Because all updates are rolled back, the message states that zero items were changed.
hiba:
        pt.SQL.CancelTransaction()
        pt.Dolgozom(Me, False)
        pt.frm_Main_ref.ProgressBarStop()
        pt.HibaUz("Az importálás közben nem várt hiba történt, módosított tételek száma nulla.", Err.GetException)
    End Sub

End Class
