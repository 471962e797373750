''' <summary>
''' A Mercedes XPART tételes árlista (Xpart_pricelist_MB*.xml) beolvasása: a fájl &lt;SET&gt; rekordjainak
''' cikkszám mezője (CP1) alapján talált tételek hivatalos listaára frissül. Egy rekord azokhoz a
''' tételekhez tartozik, amelyek cikkszáma a CP1 érték, vagy azzal és "/" jellel kezdődik (mint a
''' Car/Truck/Van besorolás feltöltésénél). A fájl a RALDELIX FTP szerver download mappájából
''' tölthető le, vagy helyi fájl lehet.
''' </summary>
Public Class frm_quavinix_mercedestetelesarlistaimport
    ''' <summary>
    ''' The remote folder and file mask select the price lists to list and download. cRekordElem is
    ''' the element name that Rekordok treats as one record.
    ''' </summary>
    Private Const cFtpMappa As String = "download"
    Private Const cFtpMaszk As String = "Xpart_pricelist_MB*.xml"
    Private Const cRekordElem As String = "SET"

    Private Sub frm_quavinix_mercedestetelesarlistaimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_FtpSzerver.Text = pt.cRALDELIX_FtpServer
        txt_FtpFelhasznalo.Text = pt.cRALDELIX_FtpUser
        txt_FtpJelszo.Text = pt.cRALDELIX_FtpPasword
        ' Stored settings are read with defaults. The article-number field defaults to CP1, while
        ' the price field starts empty and must be chosen before OK.
        chk_KeresesBelepeskor.Checked = pt.BVal(pt.RegRead("XPART_új_fájl_keresése_belépéskor", 0))
        cmb_CikkszamMezo.Text = pt.RegRead("XPART_cikkszam_mezo", "CP1")
        cmb_ArMezo.Text = pt.RegRead("XPART_ar_mezo", "")
        ' The source defaults to FTP when a server is configured, otherwise to a local file.
        rdo_Ftp.Checked = txt_FtpSzerver.Text <> ""
        rdo_Fajl.Checked = Not rdo_Ftp.Checked
    End Sub

    Private Sub cmd_Tallozas_Click(sender As Object, e As EventArgs) Handles cmd_Tallozas.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "XPART árlista (*.xml)|*.xml|Minden fájl (*.*)|*.*"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        txt_Fajl.Text = dlg.FileName
        rdo_Fajl.Checked = True
        ' Field names are read from the chosen file at once, so the two combos offer them.
        MezokBetoltese(dlg.FileName)
    End Sub

    ''' <summary>Az első rekord mezőnevei a két mezőválasztóba kerülnek; a beírt érték megmarad.</summary>
    Private Sub MezokBetoltese(cFajl As String)
        Dim aMezok As New List(Of String)
        ' The callback returns False after the first record, so only the first SET is read and its
        ' child element names collected. A file with no SET records leaves both lists empty.
        Rekordok(cFajl, Function(el As XElement)
                            aMezok.AddRange(el.Elements().Select(Function(x) x.Name.LocalName))
                            Return False
                        End Function)
        For Each cmb As ComboBox In {cmb_CikkszamMezo, cmb_ArMezo}
            Dim cEddig As String = cmb.Text
            cmb.Items.Clear()
            cmb.Items.AddRange(aMezok.ToArray())
            cmb.Text = cEddig
        Next
    End Sub

    ''' <summary>
    ''' A fájl &lt;SET&gt; rekordjait adja át sorban; a feldolgozó False visszatérésére leáll. Gyökérelem
    ''' nélküli (soronként egy rekordot tartalmazó) fájlt is olvas.
    ''' </summary>
    Private Function Rekordok(cFajl As String, fFeldolgoz As Func(Of XElement, Boolean)) As Integer
        ' nDb also counts the record on which the callback returned False.
        Dim nDb As Integer = 0
        Dim oBeallitas As New Xml.XmlReaderSettings
        ' Fragment conformance lets the reader accept several top-level elements, which is how a
        ' file without a root element is read.
        oBeallitas.ConformanceLevel = Xml.ConformanceLevel.Fragment
        oBeallitas.IgnoreWhitespace = True
        oBeallitas.DtdProcessing = Xml.DtdProcessing.Ignore
        Using r As Xml.XmlReader = Xml.XmlReader.Create(cFajl, oBeallitas)
            ' The first Read positions the reader on the first node. XNode.ReadFrom consumes a
            ' whole SET and leaves the reader on the node after it. For that reason Read is called
            ' only in the Else branch; calling it after ReadFrom as well would skip an adjacent
            ' record.
            r.Read()
            Do While Not r.EOF
                If r.NodeType = Xml.XmlNodeType.Element AndAlso r.LocalName = cRekordElem Then
                    nDb += 1
                    If Not fFeldolgoz(CType(XNode.ReadFrom(r), XElement)) Then Exit Do
                Else
                    r.Read()
                End If
            Loop
        End Using
        Return nDb
    End Function

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' After validation the settings are written to the registry, with the password encrypted
    ''' through pt.EncryptData. Then the local file, or each matching FTP file, is imported.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If rdo_Fajl.Checked Then
            If pt.TextBoxUres(txt_Fajl, ErrorProvider1) Then Exit Sub
            If Not IO.File.Exists(txt_Fajl.Text) Then
                pt.SetError(txt_Fajl, ErrorProvider1, pt_dic.x("A fájl nem található."))
                Exit Sub
            End If
        Else
            If pt.TextBoxUres(txt_FtpSzerver, ErrorProvider1) Then Exit Sub
        End If
        If pt.ComboBoxUres(cmb_CikkszamMezo, ErrorProvider1, True, lbl_CikkszamMezo) Then Exit Sub
        If pt.ComboBoxUres(cmb_ArMezo, ErrorProvider1, True, lbl_ArMezo) Then Exit Sub

        pt.RegWrite("RALDELIX_FTP_szerver", pt.Strim(txt_FtpSzerver.Text))
        pt.RegWrite("RALDELIX_FTP_felhasznalo", pt.Strim(txt_FtpFelhasznalo.Text))
        pt.RegWrite("RALDELIX_FTP_jelszo", pt.EncryptData(txt_FtpJelszo.Text))
        pt.RegWrite("XPART_új_fájl_keresése_belépéskor", chk_KeresesBelepeskor.Checked)
        pt.RegWrite("XPART_cikkszam_mezo", pt.Strim(cmb_CikkszamMezo.Text))
        pt.RegWrite("XPART_ar_mezo", pt.Strim(cmb_ArMezo.Text))

        pt.Dolgozom(Me, True)
        Dim cEredmeny As String = ""
        If rdo_Fajl.Checked Then
            cEredmeny = FajlBeolvasasa(txt_Fajl.Text)
        Else
            Dim ftp As New cls_FtpClient
            Dim aFajlok() As String = ftp.List(pt.cRALDELIX_FtpServer, cFtpMappa, pt.cRALDELIX_FtpUser, pt.cRALDELIX_FtpPasword, cFtpMaszk, False)
            ' When nothing matches the mask, the busy state is cleared before the message and the
            ' form stays open.
            If IsNothing(aFajlok) OrElse aFajlok.Length = 0 Then
                pt.Dolgozom(Me, False)
                pt_MsgBox.MsgBox(pt_dic.x("Az FTP szerveren nincs letöltésre váró árlista.") & " (" & cFtpMaszk & ")", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            For Each cFtpFajl As String In aFajlok
                Dim cNev As String = IO.Path.GetFileName(cFtpFajl)
                Dim cHelyi As String = ftp.Download(cNev, pt.cRALDELIX_FtpServer, cFtpMappa, pt.cRALDELIX_FtpUser, pt.cRALDELIX_FtpPasword)
                ' A file whose download returns an empty path is skipped and adds no line to the
                ' summary.
                If cHelyi = "" Then Continue For
                Dim cFajlEredmeny As String = FajlBeolvasasa(cHelyi)
                cEredmeny &= cNev & ": " & cFajlEredmeny & vbCrLf
                ' A feldolgozott fájl lekerül a szerverről, így belépéskor nem jelzi újra.
                If cFajlEredmeny <> "" AndAlso chk_FtpTorles.Checked Then
                    ' Deletion happens only when the checkbox is on and the file was imported
                    ' successfully. A file that failed stays on the server.
                    ftp.DeleteFile(cNev, pt.cRALDELIX_FtpServer, cFtpMappa, pt.cRALDELIX_FtpUser, pt.cRALDELIX_FtpPasword)
                End If
            Next
        End If
        pt.Dolgozom(Me, False)
        ' For a local file, an empty result means failure and the form stays open. In FTP mode
        ' each downloaded file adds a line even when its import failed, so cEredmeny stays empty
        ' only if no download succeeded.
        If cEredmeny <> "" Then
            pt_MsgBox.MsgBox("Kész: " & Me.Text & vbCrLf & cEredmeny, MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>Egy árlista fájl beolvasása; üres szöveg, ha nem sikerült, különben az összesítés.</summary>
    Private Function FajlBeolvasasa(cFajl As String) As String
        Dim cCikkszamMezo As String = pt.Strim(cmb_CikkszamMezo.Text)
        Dim cArMezo As String = pt.Strim(cmb_ArMezo.Text)

        ' Cikkszám -> tétel ID-k: a teljes cikkszám és minden "/" előtti része kulcs.
        Dim dTetelek As New Dictionary(Of String, List(Of Integer))(StringComparer.Ordinal)
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id],[Cikkszám] FROM pt_t_tetel WHERE [Cikkszám]<>''", False, Nothing)
        For Each dr As DataRow In dt.Rows
            Dim cCikkszam As String = pt.Strim(dr("Cikkszám"))
            ' Keys are the full article number and each prefix ending before a "/". For example,
            ' "A123/45/6" gives "A123/45/6". Then LastIndexOf("/", 8) = 7 gives "A123/45", and
            ' LastIndexOf("/", 6) = 4 gives "A123". The next search returns -1, which ends the
            ' loop. A leading "/" yields position 0, which also ends the loop without adding an
            ' empty key.
            Dim nPoz As Integer = cCikkszam.Length
            Do While nPoz > 0
                Dim cKulcs As String = cCikkszam.Substring(0, nPoz)
                If Not dTetelek.ContainsKey(cKulcs) Then dTetelek(cKulcs) = New List(Of Integer)
                If Not dTetelek(cKulcs).Contains(dr("id")) Then dTetelek(cKulcs).Add(dr("id"))
                nPoz = cCikkszam.LastIndexOf("/"c, nPoz - 1)
            Loop
        Next
        dt.Dispose()

        Dim nRekord As Integer = 0, nModositott As Integer = 0, nNemTalalt As Integer = 0
        Dim lArMezoHianyzik As Boolean = False
        Try
            ' All updates from one file run in one transaction. It is committed only after the
            ' whole file has been read.
            pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
            Rekordok(cFajl, Function(el As XElement)
                                nRekord += 1
                                ' Every 500 records pending window messages are processed, so the
                                ' form keeps responding during long files.
                                If nRekord Mod 500 = 0 Then Application.DoEvents()
                                Dim cCikkszam As String = pt.Strim(el.Element(cCikkszamMezo)?.Value)
                                ' This check comes before the article-number checks. The first
                                ' record without the price element stops reading, and the whole
                                ' file is rolled back below.
                                If IsNothing(el.Element(cArMezo)) Then
                                    lArMezoHianyzik = True
                                    Return False
                                End If
                                ' Records without an article number are skipped uncounted.
                                ' nNemTalalt counts only the records whose number matches no key.
                                If cCikkszam = "" Then Return True
                                If Not dTetelek.ContainsKey(cCikkszam) Then
                                    nNemTalalt += 1
                                    Return True
                                End If
                                ' One price is written to every item id under the key. nModositott
                                ' adds up the affected rows, so it can exceed the number of
                                ' matched records.
                                Dim nAr As Decimal = pt.Sval(el.Element(cArMezo).Value)
                                For Each nId As Integer In dTetelek(cCikkszam)
                                    Dim nErintett As Integer = 0
                                    ' A failed update stops reading further records.
                                    If Not pt.SQL.Add2TransactionP("UPDATE pt_t_tetel SET [Hivatalos listaár]=? WHERE [id]=?", {nAr, nId}, -1, nErintett, False, "id") Then Return False
                                    nModositott += nErintett
                                Next
                                Return True
                            End Function)
        Catch ex As Exception
            pt.SQL.CancelTransaction()
            pt.HibaUz(pt_dic.x("Az árlista beolvasása nem sikerült:") & " " & cFajl, ex, False, True, False, "")
            Return ""
        End Try

        If lArMezoHianyzik Then
            pt.SQL.CancelTransaction()
            pt.SetError(cmb_ArMezo, ErrorProvider1, pt_dic.x("Az árlista rekordjaiban nincs ilyen mező:") & " " & cArMezo)
            Return ""
        End If
        ' A failed commit also returns an empty result, which counts as failure for the caller.
        If Not pt.SQL.EndTransaction() Then Return ""
        Return pt_dic.x("Rekordok") & ": " & nRekord & ", " & pt_dic.x("módosított tételek") & ": " & nModositott & ", " & pt_dic.x("nem talált cikkszámok") & ": " & nNemTalalt
    End Function
End Class
