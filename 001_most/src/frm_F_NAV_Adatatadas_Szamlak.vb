''' <summary>
''' Exports the cash-paid invoices of the chosen date range, optionally limited to one invoice
''' block, into an XML form file, while the settings entered on the form are remembered between
''' runs. Loading is deferred: showing the form enables tmr_Load, whose single tick fills the block
''' combo and the four cash-point address boxes. cmd_Rendben_Click validates the inputs, writes the
''' fixed XML header straight to the file, and collects every field line in the shared cSorMix
''' buffer through WriteLineMix. The buffer is then sorted and written between the header and the
''' closing tags, so the output order follows the field identifiers rather than the order in which
''' fields were produced. X and Adoszam are small text helpers used while building those lines.
''' </summary>
Public Class frm_F_NAV_Adatatadas_Szamlak
    Private cSorMix As String
    Private nSorMixSor As Integer

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_F_NAV_Adatatadas_Szamlak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Each time the form becomes visible the timer is armed, so the setup in tmr_Load_Tick runs
    ''' after the form is on screen.
    ''' </summary>
    Private Sub frm_F_NAV_Adatatadas_Szamlak_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first, so one showing runs the setup only once.
        tmr_Load.Enabled = False
        TabPage1.Text = Me.Text


        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND pt_x_bizonylattipus_id=3 AND [Módosítva]=FALSE", cmb_SzamlaTomb, Nothing, True, "", "Összes")

        set_txt_PenzatveteliHely_Neve.Text = pt.RegRead_AB("set_txt_PenzatveteliHely_Neve", "", False, 0)
        set_txt_PenzatveteliHely_Irszam.Text = pt.RegRead_AB("set_txt_PenzatveteliHely_Irszam", "", False, 0)
        set_txt_PenzatveteliHely_Varos.Text = pt.RegRead_AB("set_txt_PenzatveteliHely_Varos", "", False, 0)
        set_txt_PenzatveteliHely_Cim.Text = pt.RegRead_AB("set_txt_PenzatveteliHely_Cim", "", False, 0)

    End Sub

    Private Sub dtp_Tol_ValueChanged(sender As Object, e As EventArgs) Handles dtp_Tol.ValueChanged
        ' Moving the start date always resets the end date to start plus seven days, e.g. 2 March
        ' gives 9 March; an end date set earlier is overwritten.
        dtp_Ig.Value = dtp_Tol.Value.AddDays(7)
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim cSz1 As String
        Dim SaveFileX As SaveFileDialog
        Dim t As DataTable
        Dim i As Integer
        Dim sw As System.IO.StreamWriter
        Dim cTmb As String
        Dim cId As String
        Dim nSorsz As Integer
        Dim nSzamlaDb As Integer
        Dim cSor As String
        Dim cSor2 As String
        Dim cBfSzn As String
        Dim cHsSzn As String
        Dim ta As DataTable
        Dim K() As String
        Dim cSorAdozoCim As String

        ' Checked before any setting is saved or file dialog opened, so an invalid range changes
        ' nothing.
        If dtp_Tol.Value > dtp_Ig.Value Then
            pt.SetError(dtp_Ig, Me.ErrorProvider1, "A beállított dátum értékek hibásak.")
            Exit Sub
        End If

        If pt.TextBoxUres(set_txt_PenzatveteliHely_Neve, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_txt_PenzatveteliHely_Irszam, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_txt_PenzatveteliHely_Varos, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_txt_PenzatveteliHely_Cim, ErrorProvider1, Nothing) Then Exit Sub

        ' Saved before the dialog, so these values are kept even if the user cancels saving; the
        ' same keys are read back in tmr_Load_Tick.
        pt.RegWrite_AB("set_txt_PenzatveteliHely_Neve", set_txt_PenzatveteliHely_Neve.Text, False, 0)
        pt.RegWrite_AB("set_txt_PenzatveteliHely_Irszam", set_txt_PenzatveteliHely_Irszam.Text, False, 0)
        pt.RegWrite_AB("set_txt_PenzatveteliHely_Varos", set_txt_PenzatveteliHely_Varos.Text, False, 0)
        pt.RegWrite_AB("set_txt_PenzatveteliHely_Cim", set_txt_PenzatveteliHely_Cim.Text, False, 0)

        SaveFileX = New SaveFileDialog
        SaveFileX.AddExtension = True
        SaveFileX.DefaultExt = "xml"

        cSz1 = "PTGSZLAA_" & pt.Strim(Adoszam(pt.drPt_t_cegadatok("Adószám")), "", False) & "_" & Format(Now(), "yyyyMMddhhmmss")

        ' amikor a munkakönyvtár C:\Program Files
        ' ami nem írható, akkor a FileDialog SaveFileX úgy nem működik, ha a  SaveFileX.FileName-be
        ' elérési utat kerül. Enélkül a Dialog ablak csak a C:\Program Files mappa tartalmát mutatja
        ' de az sem látszik ha SaveFileX.InitialDirectory =  c%programfiles% lenne.

        SaveFileX.FileName = cSz1
        SaveFileX.InitialDirectory = pt.RegRead("PTGSZLAA_IMPORT_DIR", "")
        If SaveFileX.ShowDialog <> DialogResult.OK Then Exit Sub
        ' The chosen folder is stored only after OK and becomes InitialDirectory next time.
        pt.RegWrite("PTGSZLAA_IMPORT_DIR", System.IO.Path.GetDirectoryName(SaveFileX.FileName))
        cSz1 = SaveFileX.FileName

        pt.Dolgozom(Me, True)
        If System.IO.File.Exists(cSz1) Then
            System.IO.File.Delete(cSz1)
        End If

        ' The header lines go straight to the file, unbuffered, so they stay above the sorted
        ' field block.
        sw = New System.IO.StreamWriter(cSz1, False, System.Text.Encoding.UTF8)
        sw.WriteLine(X("<?xml version=''1.0'' encoding=''UTF-8'' ?>"))
        sw.WriteLine(X("<nyomtatvanyok xmlns=''http://www.apeh.hu/abev/nyomtatvanyok/2005/01''>"))
        sw.WriteLine("<nyomtatvany>")
        sw.WriteLine("<nyomtatvanyinformacio>")
        sw.WriteLine("<nyomtatvanyazonosito>PTGSZLAA</nyomtatvanyazonosito>")
        sw.WriteLine("<nyomtatvanyverzio>3.0</nyomtatvanyverzio>")
        sw.WriteLine("<adozo>")
        sw.WriteLine("<nev>" & pt.XmlStr(pt.drPt_t_cegadatok("Név"), False) & "</nev>")
        sw.WriteLine("<adoszam>" & pt.XmlStr(Adoszam(pt.drPt_t_cegadatok("Adószám")), False) & "</adoszam>")
        sw.WriteLine("</adozo>")
        sw.WriteLine("<megjegyzes></megjegyzes>")
        sw.WriteLine("</nyomtatvanyinformacio>")
        sw.WriteLine("<mezok>")

        ' Every mezo line from here on is buffered and sorted before writing.
        cSorMix = ""
        WriteLineMix(X("<mezo eazon=''A005''>") & pt.XmlStr(Adoszam(pt.drPt_t_cegadatok("Adószám")), False) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A006''>") & pt.XmlStr(pt.drPt_t_cegadatok("Név"), False) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A007''>") & pt.XmlStr(pt.drPt_t_cegadatok("Székhely irányítószám"), False) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A008''>") & pt.XmlStr(pt.drPt_t_cegadatok("Székhely helység"), False) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A009''>") & pt.Cim2Kozternev(pt.drPt_t_cegadatok("Székhely cím")) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A010''>") & pt.Cim2KozterJelleg(pt.drPt_t_cegadatok("Székhely cím")) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A011''>") & pt.Cim2Hazszam(pt.drPt_t_cegadatok("Székhely cím")) & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A012''>") & Format(dtp_Tol.Value, "yyyyMMdd") & "</mezo>")
        WriteLineMix(X("<mezo eazon=''A013''>") & Format(dtp_Ig.Value, "yyyyMMdd") & "</mezo>")

        cTmb = ""
        ' A block filter is added only when the selected value is positive; otherwise all blocks
        ' are included.
        If cmb_SzamlaTomb.SelectedValue > 0 Then cTmb = "AND " & pt.ID2EID_WhereOr(CInt(cmb_SzamlaTomb.SelectedValue), "pt_t_bizonylat_tombok", "") & " "

        t = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.*, pt_t_ugyfel.[Számlázási cím] FROM pt_m_bizonylat_fej " &
            "LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.id=pt_t_ugyfel_id " &
            "LEFT JOIN pt_t_fizetesimod ON pt_t_fizetesimod_id=pt_t_fizetesimod.id " &
            "WHERE [Kelt]>='" & pt.SQL.SqlDatum(dtp_Tol.Value, False, False) & "' AND [Kelt]<='" & pt.SQL.SqlDatum(dtp_Ig.Value, True, False) & "' AND [tmp]=FALSE AND pt_t_fizetesimod.[Befizetés pénztárba]=TRUE AND pt_m_bizonylat_fej.[pt_x_bizonylattipus_id]=3 " & cTmb &
            "ORDER BY [Kelt]", False, Nothing)

        cSor = ""
        nSorsz = 0
        nSzamlaDb = 0
        cId = "00"
        cSor2 = ""
        cBfSzn = ""
        cHsSzn = ""
        cSorAdozoCim = ""

        For i = 0 To t.Rows.Count - 1
            ' A new B group starts on the first row, on every change of the Kelt date, and after
            ' 20 invoices; 23 invoices on one day give group 1 with 20 and group 2 with 3.
            If cSor <> Format(t.Rows(i)("Kelt"), "yyyyMMdd") Or nSzamlaDb = 20 Then
                cSor = Format(t.Rows(i)("Kelt"), "yyyyMMdd")

                nSorsz = nSorsz + 1
                nSzamlaDb = 0
                ' The group prefix is the running group number padded to four digits, e.g. group 3
                ' gives 0B0003.
                cSor2 = "0B" & Format(nSorsz, "0000")

                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B002A''>") & cSor & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B004A''>") & pt.XmlStr(Adoszam(pt.drPt_t_cegadatok("Adószám")), False) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B007A''>") & pt.XmlStr(pt.drPt_t_cegadatok("Név"), False) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B001A''>") & pt.XmlStr(set_txt_PenzatveteliHely_Neve.Text, False) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B005A''>") & pt.XmlStr(set_txt_PenzatveteliHely_Irszam.Text, False) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B006A''>") & pt.XmlStr(set_txt_PenzatveteliHely_Varos.Text, False) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B008A''>") & pt.Cim2Kozternev(set_txt_PenzatveteliHely_Cim.Text) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B009A''>") & pt.Cim2KozterJelleg(set_txt_PenzatveteliHely_Cim.Text) & "</mezo>")
                WriteLineMix(X("<mezo eazon=''" & cSor2 & "B010A''>") & pt.Cim2Hazszam(set_txt_PenzatveteliHely_Cim.Text) & "</mezo>")

            End If
            nSzamlaDb = nSzamlaDb + 1
            ' Invoice position within the group, two digits; the fifth invoice of group 3 yields
            ' eazon 0B0003C0005AA.
            cId = Format(nSzamlaDb, "00")
            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "AA''>") & pt.XmlStr(t.Rows(i)("Bizonylat sorszám"), False) & "</mezo>")

            cHsSzn = ""
            ' NOR is the default; a corrected-invoice number gives MN, and a nonzero
            ' cancelled-invoice id overrides either with SZN.
            cBfSzn = "NOR"
            If pt.Strim(t.Rows(i)("Helyesbített számla sorszáma"), "", False) <> "" Then
                cBfSzn = "MN"
                cHsSzn = pt.Strim(t.Rows(i)("Helyesbített számla sorszáma"), "", False)
            End If
            If pt.Sval(t.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then
                cBfSzn = "SZN"

                ' helyesbített számla sorszám
                ta = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & CLng(pt.Sval(t.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id"))) & " LIMIT 1", False, Nothing)
                ' The cancelled invoice's number is looked up by id; if no row comes back the
                ' field gets "-".
                If ta.Rows.Count = 1 Then
                    cHsSzn = pt.Strim(ta.Rows(0)("Bizonylat sorszám"), "", False)
                Else
                    cHsSzn = "-"
                End If
            End If


            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "BA''>") & pt.XmlStr(cBfSzn, False) & "</mezo>")
            ' The CA field is written only for MN or SZN rows, because only they set cHsSzn.
            If cHsSzn <> "" Then WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "CA''>") & pt.XmlStr(cHsSzn, False) & "</mezo>")

            If pt.Strim(t.Rows(i)("Ügyfél adószám"), "", False) <> "" Then WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "DA''>") & pt.XmlStr(Adoszam(t.Rows(i)("Ügyfél adószám")), False) & "</mezo>")

            ' adózó címe
            cSorAdozoCim = pt.SLeft(pt.Strim(t.Rows(i)("Ügyfél irányítószám"), "", False) & " " & pt.Strim(t.Rows(i)("Ügyfél település"), "", False), 80)
            ' Zip and town pass through pt.SLeft with 80 first, and the billing address is
            ' appended after that call.
            If pt.Strim(t.Rows(i)("Számlázási cím"), "", False) <> "" Then
                cSorAdozoCim = cSorAdozoCim & ", " & pt.Strim(t.Rows(i)("Számlázási cím"), "", False)
            End If

            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "EA''>") & pt.XmlStr(t.Rows(i)("Ügyfél neve"), False) & "</mezo>")
            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "FA''>") & pt.XmlStr(cSorAdozoCim, False) & "</mezo>")
            ' The VAT amount is multiplied by Árfolyam before rounding to whole units, e.g. 100 at
            ' rate 385.5 gives 38550; the gross amount in IA is rounded without the rate.
            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "GA''>") & pt.XmlStr(pt.SRound(t.Rows(i)("Bizonylat ÁFA érték") * t.Rows(i)("Árfolyam"), 0), False) & "</mezo>")
            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "HA''>") & pt.XmlStr(t.Rows(i)("Pénznem"), False) & "</mezo>")
            WriteLineMix(X("<mezo eazon=''" & cSor2 & "C00" & cId & "IA''>") & pt.XmlStr(pt.SRound(t.Rows(i)("Bizonylat bruttó érték"), 0), False) & "</mezo>")

        Next i

        ' A014 carries the number of B groups, and it is added before sorting so it lands among
        ' the A fields.
        WriteLineMix(X("<mezo eazon=''A014''>") & nSorsz & "</mezo>")

        ReDim K(nSorMixSor)
        K = Split(cSorMix, vbCrLf)
        ' Every buffered line starts with the same mezo eazon prefix, so sorting the lines orders
        ' them by their eazon text, e.g. 0B… group fields come before A… header fields.
        Array.Sort(K)

        cSorMix = ""
        For i = 0 To UBound(K)
            WriteLineMix(K(i))
        Next

        ' Write, not WriteLine, because the buffer has no trailing line break, so the closing
        ' mezok tag follows the last field on the same line.
        sw.Write(cSorMix)
        cSorMix = ""

        sw.WriteLine("</mezok>")
        sw.WriteLine("</nyomtatvany>")
        sw.WriteLine("</nyomtatvanyok>")
        sw.Close()

        pt.Dolgozom(Me, False)

        If MsgBox("A(z) " & cSz1 & " létrejött. Fájl tartalmazó mappa nyitása?", vbYesNo + vbInformation, Me.Text) = vbYes Then pt.FajltTartalmazoMappaNyitasa(cSz1)

        Me.Close()

    End Sub

    Function Adoszam(cAdoszam As String) As String
        ' Removes every hyphen, e.g. 12345678-2-41 becomes 12345678241.
        Adoszam = Replace(cAdoszam, "-", "")
    End Function

    Function X(cMiben As String) As String
        ' Turns each pair of single quotes into a double quote, e.g. eazon=''A005'' becomes
        ' eazon="A005", so the attribute quotes need no escaping in VB literals.
        X = Replace(cMiben, "''", Chr(34))
    End Function

    Public Sub WriteLineMix(cSor As String)
        ' A line break is added only between lines, never before the first or after the last, so
        ' Split in cmd_Rendben_Click yields exactly the buffered lines.
        If cSorMix <> "" Then
            nSorMixSor = 0
            cSorMix &= vbCrLf
        End If
        nSorMixSor += 1
        cSorMix &= cSor
    End Sub


End Class
