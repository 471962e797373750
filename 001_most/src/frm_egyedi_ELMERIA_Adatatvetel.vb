' Builds a tagged text description of an invoice from an order held in a separate MS-SQL database,
' then either shows it for inspection or hands it to a new-document form. Connection settings are
' stored under the names of their text boxes. They are read on load and by the transfer, and
' written by the settings link. Editing any of them disables the OK button, which is only
' re-enabled once the displayed settings are stored. Both buttons call Adatatvetel. It reads the
' order header and its item rows, looks up payment-term, bank and prepayment data in the program's
' own database, and assembles the text into cSzamlaAdatTxt.
Imports System.Data.SqlClient

Public Class frm_egyedi_ELMERIA_Adatatvetel

    ''' <summary>
    ''' Holds the last assembled invoice text. It is set just before the preview or parse step and
    ''' emptied when the transfer fails.
    ''' </summary>
    Private cSzamlaAdatTxt As String = ""

    Private Sub frm_egyedi_ELMERIA_Adatatvetel_Load(sender As Object, e As EventArgs) Handles Me.Load
        pt.Dolgozom(Me, True)

        ' Each setting is stored under its control's name, with a default used when nothing is
        ' stored. The password is kept encrypted and is decrypted here, matching the EncryptData
        ' call in the settings link.
        txt_RNY_SQL_Server.Text = pt.RegRead_AB(txt_RNY_SQL_Server.Name, "127.0.0.1", True, 0)
        txt_RNY_SQL_Felhasznalo.Text = pt.RegRead_AB(txt_RNY_SQL_Felhasznalo.Name, "sa", True, 0)
        txt_RNY_SQL_Jelszo.Text = pt.DecryptData(pt.RegRead_AB(txt_RNY_SQL_Jelszo.Name, "", True, 0))
        txt_RNY_SQL_Adatbazis.Text = pt.RegRead_AB(txt_RNY_SQL_Adatbazis.Name, "", True, 0)

        ' The check state is stored as an integer string (see the settings link), so the default 0
        ' gives Unchecked.
        chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.CheckState = CInt(pt.RegRead_AB(chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Name, 0, True, 0))

        pt.BizonylatTipusokFelolvasasaCmbbe(cmb_BizonylatTipus, False, "Összes")

        ' Selects the block automatically only when exactly one is listed. Otherwise the user must
        ' choose, which cmd_Rendben checks.
        If (cmb_BizonylatTomb.Items.Count = 1) Then cmb_BizonylatTomb.SelectedIndex = 0

        ' Assigning the text boxes above raises their TextChanged handlers, which disable this
        ' button, so it is re-enabled after loading.
        cmd_Rendben.Enabled = True
        pt.Dolgozom(Me, False)
    End Sub


    ''' <summary>
    ''' Returns True when the text was built and either previewed or handed on, and False after any
    ''' error. Every failure, including the error raised for an unknown reference, jumps to hiba.
    ''' That handler closes the connection, clears cSzamlaAdatTxt and reports the error.
    ''' </summary>
    Private Function Adatatvetel(Optional lAtvettAdatokCsakMegtekintesre As Boolean = False) As Boolean
        Dim Osszeg As Double
        On Error GoTo hiba

        pt.Dolgozom(Me, True)

        ' Uses the stored settings, not the text box contents, which is why unsaved edits disable
        ' the OK button.
        Dim cSQL_Server As String = pt.RegRead_AB(txt_RNY_SQL_Server.Name, "127.0.0.1", False, 0)
        Dim cSQL_Felhasznalo As String = pt.RegRead_AB(txt_RNY_SQL_Felhasznalo.Name, "sa", False, 0)
        Dim cSQL_Jelszo As String = pt.DecryptData((pt.RegRead_AB(txt_RNY_SQL_Jelszo.Name, "", False, 0)))
        Dim cSQL_Adatbazis As String = pt.RegRead_AB(txt_RNY_SQL_Adatbazis.Name, "", False, 0)

        Dim cConnString As String = String.Format("Data Source={0};Initial Catalog={1};User ID={2};Password={3};", cSQL_Server, cSQL_Adatbazis, cSQL_Felhasznalo, cSQL_Jelszo)

        Dim conn As New SqlConnection(cConnString)
        conn.Open()

        Dim szerzodesdt As New DataTable
        Dim termekDT As New DataTable

        Dim cmd As New SqlCommand("SELECT * FROM szerzodes WHERE szerz_azon = '" & pt.SqlT(txt_hiv_szam.Text, -1, -1) & "'", conn)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(szerzodesdt)

        ' No header row means the reference is unknown. Marking the box and raising error 1 routes
        ' the same message into the hiba report.
        If (szerzodesdt.Rows.Count = 0) Then
            pt.SetError(txt_hiv_szam, ErrorProvider1, "A megadott rendelés / szerződés azonosítót nem találta!")
            Err.Raise(1,, ErrorProvider1.GetError(txt_hiv_szam))
        End If

        ' Item rows of the same order, kept in [sorsz] order so the invoice lines follow the
        ' order's sequence.
        Dim cmd2 As New SqlCommand("SELECT * FROM szerztet WHERE szerz_azon = '" & pt.SqlT(txt_hiv_szam.Text, -1, -1) & "' ORDER BY [sorsz]", conn)
        Dim da2 As New SqlDataAdapter(cmd2)
        da2.Fill(termekDT)

        ' Tax rate in whole percent from the header's tax and net totals, e.g. afaert 2700 and
        ' nettoert 10000 give 27, written later as "27%". Every item line uses this one rate.
        Osszeg = Math.Round(100 * (szerzodesdt.Rows(0)("afaert") / szerzodesdt.Rows(0)("nettoert")), 0)

        Dim cSzamlaAdat As String = ""

        cSzamlaAdat &= "[FILE_ELEJE]" & vbNewLine
        cSzamlaAdat &= "[BIZONYLAT_TIPUSA]=" & pt.Biztip2Nev(cmb_BizonylatTipus.SelectedValue) & vbNewLine
        cSzamlaAdat &= "[TOMB_ELNEVEZESE]=" & cmb_BizonylatTomb.Text & vbNewLine


        ' ********************************************************************************************************************************************************
        ' A vevõ adatai
        ' ********************************************************************************************************************************************************


        cSzamlaAdat &= "[_VEVONEVE]" & pt.Strim(szerzodesdt.Rows(0)("vevoneve"), "", False) & vbNewLine
        ' HaUres substitutes a placeholder when the trimmed value is blank, e.g. an empty postcode
        ' becomes 0000.
        cSzamlaAdat &= "[_VEVOIRSZAM]" & HaUres(pt.Strim(szerzodesdt.Rows(0)("irsz"), "", False), "0000") & vbNewLine
        cSzamlaAdat &= "[_VEVOTELEPULES]" & HaUres(pt.Strim(szerzodesdt.Rows(0)("varos"), "", False), "-") & vbNewLine
        cSzamlaAdat &= "[_VEVOCIM]" & HaUres(pt.Strim(szerzodesdt.Rows(0)("utca"), "", False), "-") & vbNewLine
        ' The tax number is reformatted only when it holds exactly 11 digits; see
        ' AdoszamNormalizal.
        cSzamlaAdat &= "[VEVOADOSZAM]" & pt.Strim(AdoszamNormalizal(pt.Strim(szerzodesdt.Rows(0)("adsz"), "", False)), "", False) & vbNewLine
        cSzamlaAdat &= "[_FIZETESIMODNEVE]Utalás" & vbNewLine

        ' Fejléc fizetési határidõ
        Dim dt As New DataTable
        ' The due date defaults to ten days from now. It is replaced by the configured day count
        ' only when exactly one matching payment-method row exists; zero or several rows keep the
        ' default.
        Dim FizHat As Date = DateAdd("d", 10, Now)
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE 'Utalás'", False, Nothing)
        If (dt.Rows.Count = 1) Then
            FizHat = DateAdd("d", dt.Rows(0).Item("Alapértelmezett fizetési határidő napokban"), Now)
        End If
        cSzamlaAdat &= "[_FIZETESIHATARIDO]" & Format(FizHat, "yyyy.MM.dd") & vbNewLine
        dt.Dispose()

        ' Fejléc, pénznem
        cSzamlaAdat &= "[_PENZNEM]" & pt.Strim(szerzodesdt.Rows(0)("valutanem"), "", False) & vbNewLine

        ' Fejléc, bankszámlaszám, swift, iban
        Dim dt1 As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem] ILIKE '" & pt.SqlT(pt.Strim(szerzodesdt.Rows(0)("valutanem"), "", False), -1, -1) & "' AND [Aktív]=TRUE ", False, Nothing)
        ' Takes the first active bank row for the order's currency. With no such row, Rows(0)
        ' raises and the transfer ends in hiba.
        cSzamlaAdat &= "[BANK_SZAMLASZAM]" & pt.Strim(dt1.Rows(0).Item("Bankszámlaszám"), "", False) & vbNewLine
        cSzamlaAdat &= "[BANK_NEVE]" & pt.Strim(dt1.Rows(0).Item("Bank neve, címe"), "", False) & vbNewLine
        cSzamlaAdat &= "[BANK_IBAN]" & pt.Strim(dt1.Rows(0).Item("IBAN"), "", False) & vbNewLine
        cSzamlaAdat &= "[BANK_SWIFT]" & pt.Strim(dt1.Rows(0).Item("SWIFT"), "", False) & vbNewLine

        ' ********************************************************************************************************************************************************
        ' A termékek adatai
        ' ********************************************************************************************************************************************************
        cSzamlaAdat &= "[TERMEKEK_ELEJE]" & vbNewLine

        Dim TermekNev As String = ""
        Dim FullLevonas As Double = 0

        ' Unchecked builds one line per order item plus an optional prepayment deduction. Checked
        ' builds a single prepayment line worth the whole order.
        If (chk_ElolegSzamla.CheckState = CheckState.Unchecked) Then

            For Sor As Integer = 0 To termekDT.Rows.Count - 1
                cSzamlaAdat &= "[TERMEK]" & vbNewLine

                TermekNev = pt.Strim(termekDT.Rows(Sor)("nev"), "", False)
                ' A nonzero height appends the dimensions, e.g. width 120 and height 80 give "name
                ' 120*80".
                If (termekDT.Rows(Sor)("magassag") <> 0) Then
                    TermekNev = TermekNev & " " & termekDT.Rows(Sor)("szelesseg") & "*" & termekDT.Rows(Sor)("magassag")
                End If
                cSzamlaAdat &= "[_MEGNEVEZES]" & TermekNev & vbNewLine

                cSzamlaAdat &= "[_VTSZSZJ]3925" & vbNewLine

                Dim AFAKulcs As String = Osszeg.ToString & "%"
                cSzamlaAdat &= "[_AFAKULCS]" & AFAKulcs & vbNewLine
                cSzamlaAdat &= "[_MERTEKEGYSEG]Darab" & vbNewLine
                cSzamlaAdat &= "[_MENNYISEG]" & termekDT.Rows(Sor)("menny") & vbNewLine
                cSzamlaAdat &= "[_EGYSEGARNETTO]" & termekDT.Rows(Sor)("alapar") & vbNewLine
            Next Sor

            ' Itt kell megvizsgálni, hogy ez egy végszámla-e vagy sem. Ha igen, meg kell nézni, hogy rögzítették-e az elõlegszámlát, 
            ' ha igen akkor onnan be kell húzni az elõlegszámla árának mínusz elõjellel képzett árát.
            Dim Backup_dt As New DataTable

            ' Looks for a document linked to this order by web id or customer order number. It
            ' must not be invalid, must match the given ids and must have no end-invoice number
            ' yet; LIMIT 1 keeps at most one.
            Backup_dt = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám],[pt_m_bizonylat_fej_id] FROM pt_v_m_bizonylat_tetel WHERE ([Webes azonosító]='" & pt.SqlT(txt_hiv_szam.Text, -1, -1) & "' OR [Vevői rendelés sorszáma]='" & pt.SqlT(txt_hiv_szam.Text, -1, -1) & "') AND [Érvénytelen]=FALSE AND [pt_x_eloleg_vagy_vegszamla_id]=" & 1 & " AND [pt_x_bizonylattipus_id]=" & 3 & " AND [Végszámla bizonylat sorszáma]='' LIMIT 1", False, Nothing)

            If (Backup_dt.Rows.Count > 0) Then
                ' Ekkor van lehetõség a dolog felderítésére
                Backup_dt = pt.SQL.Sql2DataTable("SELECT [Bizonylat nettó érték],[Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]='" & pt.SqlT(Backup_dt.Rows(0)("pt_m_bizonylat_fej_id"), -1, -1) & "'", False, Nothing)

                cSzamlaAdat &= "[TERMEK]" & vbNewLine
                TermekNev = "Elõleg levonás"
                cSzamlaAdat &= "[_MEGNEVEZES]" & TermekNev & vbNewLine
                cSzamlaAdat &= "[MEGJEGYZES]Előleg számla: " & pt.Strim(Backup_dt.Rows(0)("Bizonylat sorszám"), "", False) & vbNewLine
                cSzamlaAdat &= "[_VTSZSZJ]-" & vbNewLine

                Dim AFAKulcs As String = Osszeg.ToString & "%"
                cSzamlaAdat &= "[_AFAKULCS]" & AFAKulcs & vbNewLine
                cSzamlaAdat &= "[_MERTEKEGYSEG]Darab" & vbNewLine
                cSzamlaAdat &= "[_MENNYISEG]" & 1 & vbNewLine
                ' The deduction is the prepayment's net value negated with quantity 1, e.g. 50000
                ' becomes -50000, so it lowers the invoice total.
                cSzamlaAdat &= "[_EGYSEGARNETTO]" & (-1) * Backup_dt.Rows(0)("Bizonylat nettó érték") & vbNewLine
            End If
        Else

            cSzamlaAdat &= "[TERMEK]" & vbNewLine

            ' Ekkor csak a fõ feljébõl töltjük ki
            cSzamlaAdat &= "[_MEGNEVEZES]Elõleg" & vbNewLine

            ' Sums unit price times quantity over all items, e.g. 100×2 plus 50×3 gives 350, which
            ' becomes the single line's net unit price.
            For Termek As Integer = 0 To termekDT.Rows.Count - 1
                FullLevonas = FullLevonas + (termekDT.Rows(Termek)("alapar") * termekDT.Rows(Termek)("menny"))
            Next

            cSzamlaAdat &= "[_VTSZSZJ]3925" & vbNewLine
            Dim AFAKulcs As String = Osszeg.ToString & "%"
            cSzamlaAdat &= "[_AFAKULCS]" & AFAKulcs & vbNewLine

            cSzamlaAdat &= "[_MERTEKEGYSEG]Darab" & vbNewLine
            cSzamlaAdat &= "[_MENNYISEG]1" & vbNewLine

            cSzamlaAdat &= "[_EGYSEGARNETTO]" & FullLevonas & vbNewLine

        End If

        cSzamlaAdat &= "[TERMEKEK_VEGE]" & vbNewLine
        cSzamlaAdat &= "[FILE_VEGE]" & vbNewLine

        conn.Close()

        ' Stored in the field because the parse step below reads it from there.
        Me.cSzamlaAdatTxt = cSzamlaAdat

        ' Preview mode stops after showing the text and creates no document.
        If (lAtvettAdatokCsakMegtekintesre) Then
            pt.Dolgozom(Me, False)
            pt.SzovegMutat("Átvett adatok megtekintése", cSzamlaAdat, Me, "txt")
            Return True
        End If

        Dim fUjBizonylat As New frm_M_UjBizonylatRogzitese
        fUjBizonylat.nPt_t_bizonylat_tombok_id = cmb_BizonylatTomb.SelectedValue
        fUjBizonylat.nPt_m_bizonylat_fej_id = -1

        Dim fWebesAdatatvetel As New cls_WebesAdatatvetel
        ' The text is parsed into the structure the new form consumes. The order reference and the
        ' keep-existing-customer flag are then set on that structure.
        fWebesAdatatvetel.SzamlaSztring2Strikturaba(Me.cSzamlaAdatTxt, False, "")
        fUjBizonylat.WebesBizonylat = fWebesAdatatvetel.Bizonylat

        fUjBizonylat.WebesBizonylat.SzamlaParameterek.cRendelesSorszama = txt_hiv_szam.Text
        If (chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.CheckState = CheckState.Checked) Then
            fUjBizonylat.WebesBizonylat.lLetezoUgyfeletNeModositsa = True
        End If

        Dim MainMenu1 As New ToolStripMenuItem
        MainMenu1.Text = cmb_BizonylatTomb.Text

        ' The new form is shown with this form's owner, since this form closes right after.
        pt.ShowForm(fUjBizonylat, fUjBizonylat.ToolTip1, Me.Owner, MainMenu1, False, True)

        pt.Dolgozom(Me, False)

        Me.Close()
        Return True

hiba:
        ' conn is Nothing when the failure happened before it was created.
        If (conn IsNot Nothing) Then conn.Close()
        pt.Dolgozom(Me, False)
        cSzamlaAdatTxt = ""
        pt.HibaUz("Az adatok átvétele MS-SQL adatbázisból nem sikerült.", Err.GetException(), False, True, False, "")
        Return False

    End Function

    ''' <summary>
    ''' Requires a reference and a block before running. The reference box is locked during the
    ''' transfer and unlocked afterwards, whatever the result.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        If pt.TextBoxUres(txt_hiv_szam, ErrorProvider1, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_BizonylatTomb, ErrorProvider1, False, Nothing) Then Exit Sub

        txt_hiv_szam.Enabled = False
        If (Adatatvetel()) Then
            ' Ide akkor lehet eljutni ha sikerült az Adatátevétel
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        txt_hiv_szam.Enabled = True

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnk_BeallitasokRogzitese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BeallitasokRogzitese.LinkClicked
        ErrorProvider1.Clear()
        ' Saves the four connection settings only when none is empty, encrypting the password, and
        ' stores the checkbox as its integer state. Re-enabling OK below undoes the disabling done
        ' by the TextChanged handlers.
        If pt.TextBoxUres(txt_RNY_SQL_Server, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_RNY_SQL_Felhasznalo, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_RNY_SQL_Jelszo, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_RNY_SQL_Adatbazis, ErrorProvider1, Nothing) Then Exit Sub

        pt.RegWrite_AB(txt_RNY_SQL_Server.Name, txt_RNY_SQL_Server.Text, True, 0)
        pt.RegWrite_AB(txt_RNY_SQL_Felhasznalo.Name, txt_RNY_SQL_Felhasznalo.Text, True, 0)
        pt.RegWrite_AB(txt_RNY_SQL_Jelszo.Name, pt.EncryptData(txt_RNY_SQL_Jelszo.Text), True, 0)
        pt.RegWrite_AB(txt_RNY_SQL_Adatbazis.Name, txt_RNY_SQL_Adatbazis.Text, True, 0)

        pt.RegWrite_AB(chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.Name, CStr(CInt(chk_AdatatvetelkorMarLetezoUgyfelAdataitNeModositsa.CheckState)), True, 0)

        pt.BuborekTipp(lnk_BeallitasokRogzitese, ToolTip1.GetToolTip(lnk_BeallitasokRogzitese), "Kész!", ToolTipIcon.Info)

        cmd_Rendben.Enabled = True

    End Sub

    Private Sub frm_egyedi_ELMERIA_Adatatvetel_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged

    End Sub

    ''' <summary>
    ''' Joins column captions with ", " after each one, so columns a and b give "a, b, ".
    ''' </summary>
    Private Function OszlopNevek2Sting(dt As DataTable) As String
        Dim AllNevList As String = ""
        For i As Integer = 0 To dt.Columns.Count - 1
            AllNevList = AllNevList & (dt.Columns(i).Caption & ", ")
        Next
        Return AllNevList
    End Function

    Private Sub cmd_RNY_SQL_Jelszo_Click(sender As Object, e As EventArgs) Handles cmd_RNY_SQL_Jelszo.Click
        ' ChrW(0) turns masking off in WinForms, so the button toggles between a hidden and a
        ' plain password.
        If (txt_RNY_SQL_Jelszo.PasswordChar = "*") Then
            txt_RNY_SQL_Jelszo.PasswordChar = ChrW(0)
        Else
            txt_RNY_SQL_Jelszo.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the digits. Exactly 11 give the 8-1-2 layout, e.g. "12345678 1 23" becomes
    ''' "12345678-1-23". Any other count returns the input unchanged, dashes and spaces included.
    ''' </summary>
    Private Function AdoszamNormalizal(cAdoszam As String) As String

        ' Adószám formátum nevezéktan
        ' Az adatbázisban a tárolási mód: 00000000-0-00
        Dim digits = New String(cAdoszam.Where(Function(c) Char.IsDigit(c)).ToArray())

        If digits.Length = 11 Then
            Return $"{digits.Substring(0, 8)}-{digits.Substring(8, 1)}-{digits.Substring(9, 2)}"
        Else
            Return cAdoszam
        End If

    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    Private Sub txt_RNY_SQL_Server_TextChanged(sender As Object, e As EventArgs) Handles txt_RNY_SQL_Server.TextChanged
        ' Any change to a connection setting disables OK until the settings link stores the
        ' settings.
        cmd_Rendben.Enabled = False
    End Sub

    Private Sub txt_RNY_SQL_Felhasznalo_TextChanged(sender As Object, e As EventArgs) Handles txt_RNY_SQL_Felhasznalo.TextChanged
        cmd_Rendben.Enabled = False
    End Sub

    Private Sub txt_RNY_SQL_Jelszo_TextChanged(sender As Object, e As EventArgs) Handles txt_RNY_SQL_Jelszo.TextChanged
        cmd_Rendben.Enabled = False
    End Sub

    Private Sub txt_RNY_SQL_Adatbazis_TextChanged(sender As Object, e As EventArgs) Handles txt_RNY_SQL_Adatbazis.TextChanged
        cmd_Rendben.Enabled = False
    End Sub

    ''' <summary>
    ''' Preview needs only a reference. The result is ignored because failures are already reported
    ''' inside Adatatvetel.
    ''' </summary>
    Private Sub cmd_CsakMegnez_Click(sender As Object, e As EventArgs) Handles cmd_CsakMegnez.Click
        ErrorProvider1.Clear()

        If pt.TextBoxUres(txt_hiv_szam, ErrorProvider1, Nothing) Then Exit Sub

        txt_hiv_szam.Enabled = False

        Adatatvetel(True)

        txt_hiv_szam.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the trimmed value, or cMilegyen when the trimmed value is empty.
    ''' </summary>
    Private Function HaUres(cMi As String, cMilegyen As String) As String
        If pt.Strim(cMi, "", False) = "" Then Return cMilegyen Else Return pt.Strim(cMi, "", False)
    End Function

    Private Sub cmb_BizonylatTipus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatTipus.SelectedIndexChanged

        ' Refills the block list with the active, unmodified blocks of the selected document type,
        ' sorted by name.
        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése], [id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipus.SelectedValue) & " And [Módosítva]=FALSE AND [Aktív]=TRUE ORDER BY [Tömb elnevezése]", cmb_BizonylatTomb, Nothing, False, "", "Összes")

    End Sub

End Class
