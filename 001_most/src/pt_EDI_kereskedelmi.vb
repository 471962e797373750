' Groups user-interface and update helpers: a balloon tip under a toolbar button, an online
' version query, version-string arithmetic, a paced wait, a shared busy window and a column-list
' builder. An update check runs VerzioszamVanUjVerzio, which calls VerzioszamLekerdezeseWebrol to
' get the server's version string, then passes both versions through Verzio2Szam so they compare
' as integers. The other two query functions reach the same endpoint, one with a plain
' HttpWebRequest and one by driving a WebBrowser control that waits through Delay. DolgozomForm
' keeps one busy window alive across calls in a static variable; a non-empty text shows it and an
' empty text hides it.
Partial Module pt

    Public Sub BuborekTippOnToolStripButton(tsb As ToolStripButton, cSzoveg As String,
                             Optional cCim As String = "Súgó",
                             Optional oIcon As ToolTipIcon = ToolTipIcon.Warning)

        ' The point is horizontally centred under the button and 5 pixels below it, in the
        ' coordinates of the owning ToolStrip, which is why Show is given tsb.Owner rather than
        ' the button.
        Dim pos As New Point(tsb.Bounds.Left + tsb.Bounds.Width \ 2, tsb.Bounds.Bottom + 5)

        With frm_Main.ToolTip_BuborekTipp
            .Active = True
            .UseAnimation = True            'az animáció bekapcsolása
            .UseFading = True               'a fade effektus bekapcsolása
            .IsBalloon = True               'buboréktipp
            .ToolTipTitle = cCim
            .ToolTipIcon = oIcon
            ' The tip stays for 10000 ms; every call reuses the single ToolTip on frm_Main, so a
            ' new tip replaces the previous one.
            .Show(cSzoveg, tsb.Owner, pos.X, pos.Y, 10000)
        End With
    End Sub
    Public Function VerzioszamLekerdezeseWebrol() As String
        ' Each value is escaped so dots or spaces cannot break the query string, and the `& ""`
        ' turns a Nothing into an empty string first; the timestamp makes every request URL
        ' distinct.
        Dim url As String = "https://updates.example/download/most_telepito.php?v=2&aktver=" & Uri.EscapeDataString(Application.ProductVersion & "") &
                    "&builddate=" & Uri.EscapeDataString(GetBuildDateString & "") &
                    "&adoszam=" & Uri.EscapeDataString(CegAlapAdatok.cAdoszam & "") &
                    "&timestamp=" & Format(Now, "yyyyMMddHHmmss")

        Try
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)
            request.Timeout = 5000
            request.ReadWriteTimeout = 5000
            request.Method = "GET"
            request.UserAgent = "MOST/" & Application.ProductVersion

            Using response As Net.HttpWebResponse = request.GetResponse()
                If Net.HttpStatusCode.OK <> response.StatusCode Then Return ""

                Using reader As New IO.StreamReader(response.GetResponseStream())
                    Dim strContent As String = reader.ReadToEnd()
                    ' The reply is expected as status and version separated by "</br>", e.g.
                    ' "OK</br>1.2.16" gives parts "OK" and "1.2.16", and "1.2.16" is returned.
                    Dim parts = strContent.Split(New String() {"</br>"}, StringSplitOptions.None)
                    If parts.Length >= 2 AndAlso parts(0).Trim().Equals("OK", StringComparison.OrdinalIgnoreCase) Then Return parts(1).Trim()
                End Using
            End Using
        Catch ex As Exception
            ' Timeouts, network errors and bad replies all collapse to an empty string, which the
            ' caller treats as a failed query.
            Return ""
        End Try

        Return ""
    End Function
    Public Function VerzioszamLekerdezeseWebrol_20250410ig() As String
        Dim url As String = "https://updates.example/download/most_telepito.php?v=2&aktver=" & Application.ProductVersion & "&adoszam=" & CegAlapAdatok.cAdoszam & "&timestamp=" & Format(Now, "yyyyMMddHHmmss")
        Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)
        request.Timeout = 5000

        Try
            Using response As Net.HttpWebResponse = request.GetResponse()
                If Net.HttpStatusCode.OK <> response.StatusCode Then Return ""

                Using reader As New IO.StreamReader(response.GetResponseStream())
                    Dim strContent As String = reader.ReadToEnd()
                    Dim parts = strContent.Split(New String() {"</br>"}, StringSplitOptions.None)
                    If parts.Length >= 2 AndAlso parts(0).Trim().Equals("OK", StringComparison.OrdinalIgnoreCase) Then Return parts(1).Trim()
                End Using
            End Using
        Catch ex As Net.WebException When ex.Status = Net.WebExceptionStatus.Timeout
            ' Only a timeout shows this dialog; any other exception returns its message prefixed
            ' with "Error: " instead of an empty string.
            MessageBox.Show("Nem sikerült elérni a 'updates.example' szervert az alkalmazás aktuális verziójának lekérdezéséhez." & Environment.NewLine &
                             "Emiatt nem tudjuk megerősíteni, hogy a legfrissebb változatot használja-e." & Environment.NewLine &
                             Environment.NewLine & "Folytathatja a munkát a jelenlegi verzióval, de ha ez a probléma rendszeresen előfordul, kérjük ellenőrizze az internetkapcsolatát, tűzfalát, antivírus alkalmazását." &
                             "", "Kapcsolódási hiba - MOST program", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        Catch ex As Exception
            Return "Error: " & ex.Message
        End Try

        Return ""
    End Function
    Public Function VerzioszamLekerdezeseWebrol_20231102ig() As String
        Using wb As New WebBrowser
            Dim n As Integer = 0

            Dim cTxt As String = ""
            Dim cUrl As String = "https://updates.example/download/most_telepito.php?v=2&aktver=" & Application.ProductVersion & "&adoszam=" & CegAlapAdatok.cAdoszam & "&timestamp=" & Format(Now, "yyyyMMddHHmmss")
            wb.Navigate(cUrl)
            ' The loop checks n from 0 to 5, so it waits at most six times through Delay(500)
            ' while DoEvents lets the browser keep loading.
            Do Until wb.ReadyState = WebBrowserReadyState.Complete Or n > 5
                Application.DoEvents()
                Delay(500)
                n += 1
            Loop
            If wb.ReadyState <> WebBrowserReadyState.Complete Then VerzioszamLekerdezeseWebrol_20231102ig = "" : Exit Function
            If Mid(wb.Document.Body.InnerText, 1, 2) <> "OK" Then VerzioszamLekerdezeseWebrol_20231102ig = "" : Exit Function
            If Mid(wb.Document.Body.InnerText, 1, 2) = "OK" Then
                ' Text after "OK" and a two-character line break starts at position 5; it is then
                ' cut at the next CRLF, e.g. "OK" CRLF "1.2.16" CRLF gives "1.2.16".
                cTxt = Mid(wb.Document.Body.InnerText, 5)
                cTxt = Mid(cTxt, 1, InStr(cTxt, vbCrLf) - 1)
                VerzioszamLekerdezeseWebrol_20231102ig = cTxt
            Else
                VerzioszamLekerdezeseWebrol_20231102ig = ""
            End If
        End Using
    End Function
    Public Function Verzio2Szam(ByVal cVer As String) As Integer
        On Error GoTo HIBA

        If cVer = "" Then Return 0

        Dim Verz() As String, nOsszeg As Integer
        Dim x As Integer
        Dim y As String

        Verz = Split(cVer, ".")
        For x = 0 To 2
            Verz(x) = Format(Sval(Verz(x)), "00")
        Next x

        y = Verz(0) & Verz(1) & Verz(2)
        nOsszeg = System.Convert.ToInt32(Sval(y))


        Return nOsszeg
' A string with fewer than three parts fails on Verz(2) and lands here, returning 0 like an empty
' string.
HIBA:
        Return 0
    End Function
    Public Function VerzioszamVanUjVerzio() As Boolean
        VerzioszamVanUjVerzio = False

        Dim cVer As String = VerzioszamLekerdezeseWebrol()
        ' An empty result only produces this notice; Verzio2Szam then returns 0 for it, so the
        ' comparison below reports no new version.
        If Strim(cVer, "", False) = "" Then MsgBox("Az elérhető új verzió lekérdezése a updates.example webhelyről sikertelen. Amennyiben ez az üzenet minden program induláskor megjelenik, akkor kérjük ellenőrizze tűzfal beállításait. Ellenkező esetben nem kap értesítést az elérhető frissítésekről.", MsgBoxStyle.Information, Nothing)
        'Ha a verziószám is nagyobb, mint a gépen lévő
        If Verzio2Szam(cVer) > Verzio2Szam(Application.ProductVersion) Then Return True Else Return False

    End Function
    Public Function Verzio3() As String
        Verzio3 = Application.ProductVersion
        Verzio3 = Mid(Verzio3, 1, InStrRev(Verzio3, ".") - 1)
    End Function
    Public Sub Delay(ByVal nMs As Integer, Optional frmEztFrissiteni As Form = Nothing)
        Dim i As Integer
        If nMs < nModul_EDI_kereskedelmi Then nMs = nModul_EDI_kereskedelmi
        ' Each pass sleeps nModul_EDI_kereskedelmi ms and pumps messages, so the window stays
        ' responsive; for 500 ms, i runs 0 to 5, six passes.
        For i = 0 To nMs / 100
            System.Threading.Thread.Sleep(nModul_EDI_kereskedelmi)
            Application.DoEvents()
            If Not IsNothing(frmEztFrissiteni) Then
                frmEztFrissiteni.Refresh()
                Application.DoEvents()
            End If
        Next i
    End Sub

    Public Function DolgozomForm(Optional cSzoveg As String = "", Optional lTopMost As Boolean = False) As frm_X_Dolgozom
        On Error GoTo hiba

        ' Static keeps the same form instance between calls, so a later call with an empty text
        ' hides the window an earlier call showed.
        Static X_dolg As New frm_X_Dolgozom()


        X_dolg.Text = x("Dolgozom...")
        X_dolg.TopMost = lTopMost
        If cSzoveg <> "" Then
            Application.UseWaitCursor = True
            X_dolg.Label1.Text = x(cSzoveg)
            X_dolg.Show()
            X_dolg.BringToFront()
            X_dolg.Focus()
            X_dolg.Activate()
            X_dolg.BringToFront()
            X_dolg.Refresh()
            ' The short pause with message pumping gives the window time to paint before the
            ' caller starts blocking work.
            pt.Delay(250, Nothing)
            DolgozomForm = X_dolg
        Else
            Application.UseWaitCursor = False
            Application.DoEvents()
            X_dolg.Hide()
            DolgozomForm = Nothing
        End If

        Exit Function
hiba:
        Return Nothing
    End Function

    Public Function Mezonevek(ByVal cTablaNeve As String, Optional ByVal aKizartMezoneve As String() = Nothing, Optional cMezonevPrefix As String = "") As String
        Dim rekord As DataTable
        Dim n As Integer

        ' One row is enough because only the column names of the result are read.
        rekord = SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & " LIMIT 1", False, Nothing)
        Mezonevek = ""

        ' By default only the "id" column is left out; a negative TombenKeres result is treated as
        ' not in the exclusion list.
        If IsNothing(aKizartMezoneve) Then aKizartMezoneve = New String() {"id"}
        For n = 0 To rekord.Columns.Count - 1
            If TombenKeres(aKizartMezoneve, rekord.Columns(n).ColumnName, False) < 0 Then Mezonevek = Mezonevek & cMezonevPrefix & "[" & rekord.Columns(n).ColumnName & "],"
        Next

        ' Removes the trailing comma, e.g. columns id, nev, ar with prefix "t." give
        ' "t.[nev],t.[ar]".
        Mezonevek = Mid(Mezonevek, 1, Mezonevek.Length - 1)
    End Function
End Module
