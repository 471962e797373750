' Builds and sends a payment reminder email for the one document selected in the grid, and exports
' an itemised list to a tab-separated file chosen by the user. The reminder handler reads the
' document's customer, amounts and languages from the database, then assembles the body and
' subject from the two language-specific text builders (once or twice, depending on the customer's
' second language). It then appends the company signature and hands everything, together with an
' optional generated PDF, to EmailKuldesSok. The export handler only gathers a file name and runs
' the work through a progress dialog.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the reminder body in one language, filling every field from row 0 of dt only.
    ''' Exactly "ENG" or "GER" selects English or German; any other value, including an empty one,
    ''' falls through to the Hungarian text. cPdfFilename affects only the Hungarian branch: when it
    ''' is non-empty, the sentence also says the invoice is attached.
    ''' </summary>
    Private Function FizetesiEmlekeztetoSzovegeNyelvSzerint(ByVal cNyelv As String, ByVal dt As DataTable, ByVal cPdfFilename As String) As String
        Dim cSzoveg As String = ""

        Select Case cNyelv
            Case "ENG"
                cSzoveg &= "Dear Customer," & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "This is a friendly reminder that according to our records the following invoice is overdue." & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Invoice details:" & vbCrLf
                cSzoveg += "Invoice No: " & dt.Rows(0)("Bizonylat sorszám") & vbCrLf
                cSzoveg += "Invoice date: " & dt.Rows(0)("Kelt") & vbCrLf
                cSzoveg += "Payment due: " & dt.Rows(0)("Fizetési határidő") & vbCrLf
                cSzoveg += "Invoice gross amount: " & PenzKiir(dt.Rows(0)("Bizonylat bruttó érték"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Gross amount owed: " & PenzKiir(dt.Rows(0)("Hátralék"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Bank account: " & dt.Rows(0)("Bankszámlaszám") & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "We would appreciate a prompt payment of the amount. Could you please let us know when we can expect payment?" & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Best regards."

            Case "GER"
                cSzoveg &= "Lieber Kunde," & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "leider konnten wir bei der unter genannten Rechnung noch keinen zahlungseingang verzeichnen." & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Kontodetails:" & vbCrLf
                cSzoveg += "Rechnung-Nr: " & dt.Rows(0)("Bizonylat sorszám") & vbCrLf
                cSzoveg += "Rechnungsdatum: " & dt.Rows(0)("Kelt") & vbCrLf
                cSzoveg += "Zahlungsdatum: " & dt.Rows(0)("Fizetési határidő") & vbCrLf
                cSzoveg += "Rechnungsbetrag: " & PenzKiir(dt.Rows(0)("Bizonylat bruttó érték"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Überfälliger Rechnungsbetrag: " & PenzKiir(dt.Rows(0)("Hátralék"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Kontonummer: " & dt.Rows(0)("Bankszámlaszám") & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Wir bitte Sie den Überfälliger Rechnungsbetrag auf unser Konto baldmöglichst zu überweisen. Für weitere Informationen oder Rückfragen stehen wir Ihnen gerne zur Verfügung." & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Mit freundlichen Grüssen."

            Case Else
                cSzoveg &= "Tisztelt Ügyfelünk," & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "nyilvántartásunk szerint a lent részletezett " & IIf(cPdfFilename <> "", "-és csatolt, ", "") & "számla befizetése nem történt meg." & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Számlánk adatai:" & vbCrLf
                cSzoveg += "Sorszám: " & dt.Rows(0)("Bizonylat sorszám") & vbCrLf
                cSzoveg += "Kelt: " & dt.Rows(0)("Kelt") & vbCrLf
                cSzoveg += "Fizetési határidő: " & dt.Rows(0)("Fizetési határidő") & vbCrLf
                cSzoveg += "Bruttó érték: " & PenzKiir(dt.Rows(0)("Bizonylat bruttó érték"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Bruttó hátralék: " & PenzKiir(dt.Rows(0)("Hátralék"), True) & " " & dt.Rows(0)("Pénznem") & vbCrLf
                cSzoveg += "Bankszámlaszám: " & dt.Rows(0)("Bankszámlaszám") & vbCrLf
                cSzoveg &= vbCrLf
                cSzoveg &= "Kérjük ellenőrizze utalásait, várjuk visszajelzését!" & vbCrLf
                cSzoveg &= vbCrLf
        End Select

        Return cSzoveg
    End Function

    ''' <summary>
    ''' Returns the subject line using the same language codes and Hungarian fallback as the body
    ''' builder, so the subject and body languages stay paired.
    ''' </summary>
    Private Function FizetesiEmlekeztetoTargyaNyelvSzerint(ByVal cNyelv As String) As String
        Select Case cNyelv
            Case "ENG"
                Return "Reminder message about unpaid bill"
            Case "GER"
                Return "Erinnerungsnachricht wegen unbezahlter Rechnung"
            Case Else
                Return "Emlékeztető üzenet kifizetetlen számláról"
        End Select
    End Function

    Private Sub FizetésiEmlékeztetőKüldéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FizetésiEmlékeztetőKüldéseToolStripMenuItem.Click
        ' Makes sure a row is selected when the grid holds a single row; with nothing selected the
        ' handler stops before touching the database.
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim dt As DataTable
        Dim cTargy As String = ""
        Dim cSzoveg As String = ""
        Dim cPdfFilename As String = ""

        ' This header id drives both queries and the PDF generation, so all of them refer to the
        ' same document.
        Dim id As Integer = Get_pt_m_bizonylat_fej_id()

        ' DISTINCT collapses the per-item rows of the view, but the Email column is included, so
        ' several customer emails still yield several rows. Only row 0 is used for the text; the
        ' single-customer check comes later.
        dt = SQL.Sql2DataTable("Select DISTINCT pt_t_ugyfel.[Email], pt_v_m_bizonylat_tetel.[Kelt], pt_v_m_bizonylat_tetel.[Pénznem], pt_v_m_bizonylat_tetel.[Bankszámlaszám],pt_v_m_bizonylat_tetel.[Fizetési határidő],pt_v_m_bizonylat_tetel.[Bizonylat bruttó érték],pt_v_m_bizonylat_tetel.[Bizonylat sorszám], pt_v_m_bizonylat_tetel.[Hátralék], pt_v_m_bizonylat_tetel.[Nyelv1], pt_v_m_bizonylat_tetel.[Nyelv2] FROM pt_v_m_bizonylat_tetel LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_v_m_bizonylat_tetel.[pt_t_ugyfel_id] WHERE pt_v_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & id & " ORDER BY pt_t_ugyfel.[Email] ", False, Nothing)
        If dt.Rows.Count = 0 Then
            SetError(cmd_EmailKuldes, ErrorProvider1, pt_dic.x("Az ügyfélnek nem küldhető fizetési emlékeztető email."))
            Exit Sub
        End If

        ' A zero outstanding balance (as read by Sval) stops the send, with the message shown next
        ' to the email button.
        If Sval(dt.Rows(0)("Hátralék")) = 0 Then
            SetError(cmd_EmailKuldes, ErrorProvider1, pt_dic.x("Az ügyfélnek nincs hátraléka."))
            Exit Sub
        End If

        Dim cPrinter As cls_printing = New cls_printing("A4", False, Nothing)
        ' A PDF of the document is produced only when a PDF printer is installed. Otherwise
        ' cPdfFilename stays empty, so no attachment is passed and the Hungarian text omits the
        ' attached-invoice wording.
        If cPrinter.VanPdfNyomtatoTelepitve Then
            cPdfFilename = bizonylat_nyomtatas.PdfFileNeve(id, "", "", False, False)
            bizonylat_nyomtatas.EgyBizonylatNyomtatasa(id, Nothing, cPdfFilename, False, False, False, False, False, False)
        End If

        ' The first language always comes from Nyelv1. A blank or unknown code therefore still
        ' produces the Hungarian text.
        cSzoveg &= FizetesiEmlekeztetoSzovegeNyelvSzerint(dt.Rows(0)("Nyelv1"), dt, cPdfFilename)
        cTargy = FizetesiEmlekeztetoTargyaNyelvSzerint(dt.Rows(0)("Nyelv1"))
        ' A non-blank Nyelv2 adds a second copy of the body after a blank line and joins the
        ' subjects with " / ". For example, ENG then GER with document number X gives the subject
        ' "Reminder message about unpaid bill / Erinnerungsnachricht wegen unbezahlter Rechnung -
        ' X".
        If Strim(dt.Rows(0)("Nyelv2"), "", False) <> "" Then
            cSzoveg &= vbCrLf
            cSzoveg &= FizetesiEmlekeztetoSzovegeNyelvSzerint(dt.Rows(0)("Nyelv2"), dt, cPdfFilename)
            cTargy &= " / "
            cTargy &= FizetesiEmlekeztetoTargyaNyelvSzerint(dt.Rows(0)("Nyelv2"))
        End If
        cTargy += " - " & Strim(dt.Rows(0)("Bizonylat sorszám"), "", False)

        ' The company signature follows two line breaks. The telephone and website lines are added
        ' only when they are non-blank after Strim, so no empty lines appear.
        cSzoveg &= vbCrLf
        cSzoveg &= vbCrLf
        cSzoveg &= drPt_t_cegadatok("Név") & vbCrLf
        cSzoveg &= drPt_t_cegadatok("Székhely irányítószám") & " " & drPt_t_cegadatok("Székhely helység") & " " & drPt_t_cegadatok("Székhely cím") & vbCrLf
        If Strim(drPt_t_cegadatok("Telefon"), "", False) <> "" Then
            cSzoveg &= drPt_t_cegadatok("Telefon") & vbCrLf
        End If
        If Strim(drPt_t_cegadatok("Weboldal"), "", False) <> "" Then
            cSzoveg &= drPt_t_cegadatok("Weboldal") & vbCrLf
        End If

        ' The query is re-run with only the Email column, so its row count equals the number of
        ' distinct customer emails on the document. This table also becomes the recipient list.
        dt = SQL.Sql2DataTable("SELECT DISTINCT pt_t_ugyfel.[Email] FROM pt_v_m_bizonylat_tetel LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_v_m_bizonylat_tetel.[pt_t_ugyfel_id] WHERE [pt_m_bizonylat_fej_id]=" & id & " ORDER BY pt_t_ugyfel.[Email] ", False, Nothing)

        ' A document whose items belong to more than one customer email is rejected here, even
        ' though the body and PDF were already built.
        If dt.Rows.Count > 1 Then
            SetError(cmd_EmailKuldes, ErrorProvider1, pt_dic.x("Csak egy ügyfélnek küldhető üzenet."))
            Exit Sub
        End If

        ' Receives the one-row email table as recipients, plus the assembled subject, body and
        ' possibly empty PDF path.
        EmailKuldesSok(dt, cTargy, cSzoveg, cPdfFilename)

    End Sub

    Private Sub TételesListaExportálásaTruckRepairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételesListaExportálásaTruckRepairToolStripMenuItem.Click
        Dim SaveFileDialog1 As New SaveFileDialog

        ' The filter describes tab-separated text, but the extension is csv; the writing itself
        ' happens in the handler attached below.
        SaveFileDialog1.DefaultExt = "csv"
        SaveFileDialog1.Filter = "Tabulátorral tagolt szöveges (*.csv)|*.csv"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim frm2 As New frm_X_Dolgozom()


            ' The chosen path is stored in cFileName before frm2 is shown, so code running during
            ' its ShowDialog can read it.
            cFileName = SaveFileDialog1.FileName

            AddHandler frm2.Dolgozz, AddressOf TételesListaExportálásaTruckRepairToolStripMenuItem_Click_Csinald
            ' The completion prompt appears only when the progress dialog returns OK. Answering
            ' Yes opens the folder that contains the saved file.
            If frm2.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim válasz As MsgBoxResult

                válasz = pt_MsgBox.MsgBox(
                            pt_dic.x("Kész") & ": " & TételesListaExportálásaTruckRepairToolStripMenuItem.Text & vbCrLf &
                            pt_dic.x("Fájlt tartalmazó mappa megnyitása?"),
                            vbYesNo + vbInformation,
                            TételesListaExportálásaTruckRepairToolStripMenuItem.Text)

                If válasz = vbYes Then
                    FajltTartalmazoMappaNyitasa(SaveFileDialog1.FileName)
                End If
            End If
        End If
    End Sub

End Class
