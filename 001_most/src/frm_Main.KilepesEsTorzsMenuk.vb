' Main MDI window of the program: it handles shutdown, the exit menu, and the menus that open the
' client register, settings, company data, table export and the maintenance screens for units,
' currencies with bank accounts, and payment methods. Shutdown runs through frm_Main_FormClosing,
' which may minimize the window instead while the phone form is open; otherwise it publishes the
' user status, records the logout time against nPt_x_login_naplo_id and closes the database
' connection. Each maintenance menu fills a frm_t_Torzskarbantarto with one FormInputElem per
' column, names the source table in cSqlTableName, then hands the form to pt.ShowForm. Settings
' and company data changes are applied only when their dialog returns OK.
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    Public nPt_x_login_naplo_id As Integer = 0
    Public cHelpRequested As String = ""
    Private cMyIp As String = ""
    Private cFileNev_teszt As String = ""
    Private lAdatbazisVisszatoltesFut As Boolean = False
    Private fLogin As New frm_Login
    Public lBelepve As Boolean = False
    Public lOnClosing As Boolean = False
    Private lTobb As Boolean = False

    Public cProgramHatterFileneve As String = ""

    ''' <summary>
    ''' TEMP and TMP are only set when empty, so existing values are kept. Only a trailing forward
    ''' slash is trimmed, so a temp path of "/tmp/" becomes "/tmp".
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Monón (Linux) nincs TEMP és TMP környezeti változó: a program Environ("TEMP") és Environ("TMP") mappái a rendszer ideiglenes mappájába kerülnek.
        If Environ("TEMP") = "" Then Environment.SetEnvironmentVariable("TEMP", IO.Path.GetTempPath().TrimEnd("/"c))
        If Environ("TMP") = "" Then Environment.SetEnvironmentVariable("TMP", IO.Path.GetTempPath().TrimEnd("/"c))
    End Sub

    ''' <summary>
    ''' CStr of the WindowState enum stores its number, so a maximized window is saved as "2". Left,
    ''' top, width and height are stored as whole pixel numbers.
    ''' </summary>
    Private Sub FormPozicioMegjegyzese()
        ' Elmenti a form ablakának pozicióját és méretét
        pt.RegWrite("FORM_MAIN_LEFT", CStr(Left))
        pt.RegWrite("FORM_MAIN_TOP,", CStr(Top))
        pt.RegWrite("FORM_MAIN_WIDTH", CStr(Width))
        pt.RegWrite("FORM_MAIN_HEIGHT", CStr(Height))
        pt.RegWrite("FORM_MAIN_WINDOWSTATE", CStr(WindowState))
    End Sub

    Private Sub frm_Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        If Not IsNothing(pt.fRef_frm_Telefon) Then ' Ha nyiva van a telefonos verzió akkor érdemes megkérdezni beteszi-e a tálcára, mert akkor nem kell újraindítani amikor telefonhívás érkezik.
            If pt.fRef_frm_Telefon.Text <> "" Then
                ' Only a user-initiated close is turned into minimizing; other close reasons, such
                ' as system shutdown, fall through to the full shutdown below. Setting e.Cancel
                ' keeps the form open, and Exit Sub skips the status, logout and connection steps.
                If e.CloseReason = CloseReason.UserClosing Then
                    WindowState = FormWindowState.Minimized
                    e.Cancel = True
                    Exit Sub
                End If

            End If
        End If
        ' The status is published on every close that was not cancelled above, before any other
        ' shutdown step.
        Call pt_telefon.FelhasznaloStatuszKozzetesz(pt_telefon.TelefonFelhasznaloStatusz.NincsBejelentkezve)


        ' Once set, this flag stays True; nothing in this file resets it.
        lOnClosing = True
        ' On an application restart the cloud save, tray icon hiding and dictionary close are all
        ' skipped. The logout time and connection close below still run.
        If Not pt.lApplicationRestart Then
            Call felhobementes.FelhobeMentesHaSzukseges() ' Ha szükséges akkor felmásolja a változásokat a szerverre
            nti_PtRobot.Visible = False
            pt_dic.Close()
            If e.CloseReason = CloseReason.UserClosing Then
            End If
        End If


        If Not IsNothing(pt.SQL.PGcon) Then
            ' The login log row is picked by nPt_x_login_naplo_id, which starts at 0 and is not
            ' assigned in this file.
            pt.SQL.Sql2Execute("UPDATE pt_x_login_naplo SET [Kijelentkezés időpontja]=NOW() WHERE [id]=" & nPt_x_login_naplo_id, True, -1, False, 60, -1, "", "id")
            If pt.SQL.PGcon.State = ConnectionState.Open Then pt.SQL.PGcon.Close() ' Ez lényeges, mert csak zárt kapcsolatnál fut le az OnDisconnection esemény.
        End If

    End Sub

    ''' <summary>
    ''' Enforces a minimum size of 1024 by 600. A window resized to 800 by 500 is set back to 1024
    ''' by 600, while 1200 by 700 is left alone. Setting Width or Height inside the handler raises
    ''' Resize again, and that second call finds the size already within limits.
    ''' </summary>
    Private Sub frm_Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            If Width < 1024 Then
                Width = 1024
            End If
            If Not Height > 600 Then
                Height = 600
            End If

        Catch ex As Exception
        End Try


        ' The desktop is rebuilt only in the maximized state, and only after the size has been
        ' clamped.
        If WindowState = FormWindowState.Maximized Then MostAsztalOsszerak(True)
    End Sub

    Private Sub frm_Main_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Static lFut As Boolean = False
        If lFut Then Exit Sub
        If Visible Then


        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation only while the phone form has a caption. Without one, exit proceeds
    ''' without a question.
    ''' </summary>
    Private Sub KilépésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KilépésToolStripMenuItem.Click
        ' Any run-time error in the handler jumps to h0, which ends the process with exit code 1.
        ' If that call itself raises, h1 tries the same exit again.
        On Error GoTo h0
        If Not IsNothing(pt.fRef_frm_Telefon) Then
            If pt.fRef_frm_Telefon.Text <> "" Then
                If pt_MsgBox.MsgBox(pt_dic.x("Figyelem, a kilépéssel a telefonos alkalmazást is bezárja:") & vbNewLine & pt.fRef_frm_Telefon.Text & vbNewLine & vbNewLine & pt_dic.x("Biztosan kilép?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Text) = vbNo Then Exit Sub
            End If
        End If
        If pt.SQL.PGcon.State = ConnectionState.Open Then
            pt.SQL.PGcon.Close() ' Ez lényeges, mert csak zárt kapcsolatnál fut le az OnDisconnection esemény.
        End If
        ' The phone form is closed and its reference cleared before Me.Close. Close called from
        ' code reports CloseReason.UserClosing, so with the reference still set and a caption
        ' present, FormClosing would minimize the main window instead of closing it. The reference
        ' is cleared only when NotifyIcon1 exists.
        If Not IsNothing(pt.fRef_frm_Telefon) Then
            If Not IsNothing(pt.fRef_frm_Telefon.NotifyIcon1) Then
                pt.fRef_frm_Telefon.NotifyIcon1.Visible = False
                pt.fRef_frm_Telefon.Close() : pt.fRef_frm_Telefon = Nothing
            End If
        End If
        ' Close raises FormClosing, which records the logout and does the final cleanup.
        Me.Close()
        Exit Sub
h0:     Err.Clear()
        On Error GoTo h1
        Environment.Exit(1)
h1:     Err.Clear()
        Environment.Exit(1)
    End Sub

    Private Sub ÜgyfelekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfelekToolStripMenuItem.Click
        Dim fT_Ugyfel As New frm_t_Ugyfel
        pt.ShowForm(fT_Ugyfel, fT_Ugyfel.ToolTip1, Me, ÜgyfelekToolStripMenuItem, False, True)
    End Sub

    Private Sub ÚjÜgyfélFelviteleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        pt.t_UjUgyfelfelviteleVagyModositasa(Me, "Új ügyfél felvitele a törzsbe", 0, "", -1, 0)

    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(sender As Object, e As EventArgs)
        ÜgyfelekToolStripMenuItem_Click(Me, EventArgs.Empty)
    End Sub


    Private Sub BeállításokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeállításokToolStripMenuItem.Click
        Dim fF_Beallitasok As New frm_F_Beallitasok
        fF_Beallitasok.Text = BeállításokToolStripMenuItem.Text
        If pt.ShowForm(fF_Beallitasok, fF_Beallitasok.ToolTip1, Me, BeállításokToolStripMenuItem, True, True) = DialogResult.OK Then
            ' The registry colour is read as a number. A value that Sval turns into 0 or less
            ' leaves the toolbar colour unchanged, and a positive value is converted with
            ' Integer2Color. The layout is rebuilt on OK either way.
            If pt.Sval(pt.RegRead_AB("EszközSávHatterénekSzíne", 0, True, 0)) > 0 Then
                ToolStrip1.BackColor = pt.Integer2Color(pt.RegRead_AB("EszközSávHatterénekSzíne", 0, True, 0))
            End If
            MostAsztalOsszerak(True)
        End If
    End Sub

    Private Sub FelhasználóAdataiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FelhasználóAdataiToolStripMenuItem.Click
        Dim fF_Cegadatok As New frm_F_Cegadatok
        ' Unlike the other menus, this one passes the main form's ToolTip1 and the clicked sender
        ' to ShowForm.
        If pt.ShowForm(fF_Cegadatok, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            Try
                ' Errors while reloading company data or rebuilding the layout are ignored, so an
                ' OK from the dialog never raises here.
                pt.drPt_t_cegadatok_ini()
                MostAsztalOsszerak(True)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, company data is reset: the whole pt_t_cegadatok table is emptied and a
    ''' single sample company row is inserted. If both statements succeed, exactly one row remains.
    ''' </summary>
    Private Sub ProgramAlaphelyzetbeadminToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If pt_MsgBox.MsgBox("Tuti minden alapba akarsz állítani?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "!!! FIGYELEM !!!") = vbYes Then

            pt.SQL.Sql2Execute("TRUNCATE TABLE pt_t_cegadatok", False, -1, True, 60, -1, "", "id")
            ' Each value goes through pt.SqlT before it is placed inside its quoted SQL literal.
            pt.SQL.Sql2Execute("INSERT INTO pt_t_cegadatok SET [Név]='" & pt.SqlT("Példa Kft.", -1, -1) & "',[Adószám]='" & pt.SqlT("12345678-1-23", -1, -1) & "',[Adószám közösségi]='" & pt.SqlT("XX12345678", -1, -1) & "',[Székhely helység]='" & pt.SqlT("Nagyváros", -1, -1) & "',[Székhely irányítószám]='" & pt.SqlT("1234", -1, -1) & "',[Székhely cím]='" & pt.SqlT("Hosszú utca 1.", -1, -1) & "',[Székhely ország]='" & pt.SqlT("Tesztország", -1, -1) & "',[EV nyilvántartási szám]='" & pt.SqlT("", -1, -1) & "',[Cégjegyzék szám]='" & pt.SqlT("cg12345678901", -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
        End If

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        ÜgyfelekToolStripMenuItem_Click(Me, EventArgs.Empty)

    End Sub


    Private Sub MennyiségiEgységekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MennyiségiEgységekToolStripMenuItem.Click
        Dim fF_t_Torzskarbantarto As New frm_t_Torzskarbantarto
        Dim tInput As frm_t_Torzskarbantarto.FormInputElem
        ' FormInputElem is a value type, since its members are set right after tInput is set to
        ' Nothing, which a reference type would not allow. Later changes to tInput therefore do
        ' not alter an element already added. Members that are not reassigned keep the previous
        ' element's values. For example, "Csak egész lehet" still carries nTextBox_Maxlength 250
        ' and lKotelezo False from "Megjegyzés".
        tInput = Nothing

        fF_t_Torzskarbantarto.Usr_lbl_leiras.Szoveg = "Mennyiségi egységek karbantartása."

        tInput.cText = "Mértékegység"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 8
        tInput.cTooltip = "A tételek kezelésénél használatos mennyiségi egység."
        tInput.lKotelezo = True
        tInput.lEgyediErtek = True
        tInput.lNyelvekEngedve = True
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Megjegyzés"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 250
        tInput.cTooltip = "Egyéb információü, például idegen rendszerekben azonos jelentésű de eltérő elnevezések felsorolása: db, stück, darab és stb."
        tInput.lKotelezo = False
        tInput.lEgyediErtek = False
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Csak egész lehet"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "A mértékegységhez megadható mennyiség tizedes vagy csak egész érték lehet."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Alapértelmezett"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Új tétel felvitelekor ez a mennyiségi egység lesz kiválasztva."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "NAV Mennyiségi egység"
        tInput.cKontroll = controlTypes.combobox
        ' The combobox shows "unit - UnitOfMeasureType" text built with the || string operator,
        ' with id as the second column. cComboBox_SqlIdCel names the column that receives the
        ' chosen id.
        tInput.cComboBox_SqlCommand = "SELECT [Mennyiségi egység] || ' - ' || [UnitOfMeasureType],[id] FROM pt_x_nav_mennyisegi_egyseg ORDER BY [Mennyiségi egység]"
        tInput.cComboBox_SqlIdCel = "pt_x_nav_mennyisegi_egyseg_id"
        tInput.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        tInput.cTooltip = "NAV Online Számla adatszolgáltatáshoz szükséges megfeleltetés, számlán nincs kinyomtatva. Ha nincs a keresett érték, akkor a Saját értéket kell választani."
        tInput.lToolTip_LegyenKirakvaVezerloAla = True
        tInput.nToolTip_LegyenKirakvaVezerloAla_Height = 100
        tInput.lKotelezo = True
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        ' The id element only changes cText. It keeps every other member of the NAV combobox
        ' element, including cKontroll combobox and lKotelezo True.
        tInput.cText = "id"
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)


        ' cSqlTableName is set after all elements are added and before ShowForm displays the form.
        fF_t_Torzskarbantarto.cSqlTableName = "pt_v_t_mennyisegiegyseg"
        pt.ShowForm(fF_t_Torzskarbantarto, fF_t_Torzskarbantarto.ToolTip1, Me, sender, False, True)

    End Sub

    ''' <summary>
    ''' Exports the first grid found on the active MDI child. Without an active child, or when no
    ''' grid is found, the same explanatory message is shown.
    ''' </summary>
    Private Sub TáblázatMentéseFájlbaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim fAktivFoablak As Form = Me.ActiveMdiChild
        Dim cNincsTabla As String = "Ez a funkció csak akkor használható ha a képernyőn valamilyen táblázatos lista -például ügyféltörzs, látható. Segítségével a táblázatban lévő adatsorok külső fájlba -amely Excel vagy szöveges lehet, másolható."
        If IsNothing(fAktivFoablak) Then
            pt_MsgBox.MsgBox(cNincsTabla, MsgBoxStyle.Information, "Export")
            Exit Sub
        End If
        Dim dgOrigin As DataGridView = Nothing
        Dim ctrlOrigin As Control = fAktivFoablak

        ' Walks the child form's controls in tab order via GetNextControl, starting from the form
        ' itself. It stops at the first control whose type name is exactly DataGridView or
        ' usr_datagridview, and for the latter its inner DataGridView1 is exported. A grid with
        ' any other type name, even a derived one, is not matched.
        Do
            ctrlOrigin = fAktivFoablak.GetNextControl(ctrlOrigin, True)
            If ctrlOrigin Is Nothing Then
                Exit Do
            Else
                Select Case ctrlOrigin.GetType.Name
                    Case "DataGridView"
                        dgOrigin = ctrlOrigin
                        Exit Do
                    Case "usr_datagridview"
                        Dim p As usr_datagridview = ctrlOrigin
                        dgOrigin = p.DataGridView1
                        Exit Do
                End Select
            End If
        Loop
        If IsNothing(dgOrigin) Then
            pt_MsgBox.MsgBox(cNincsTabla, MsgBoxStyle.Information, "Export")
            Exit Sub
        End If

        Dim fSaveFileDialog As New SaveFileDialog()
        fSaveFileDialog.Filter = "Excel táblázat (*.xls)|*.xls|Tabulátorral tagolt szöveges (*.txt)|*.txt"
        fSaveFileDialog.Title = "Export"
        fSaveFileDialog.InitialDirectory = pt.RegRead("Export_InitialDirectory", "")
        If fSaveFileDialog.ShowDialog() = DialogResult.OK Then
            ' The chosen folder is stored, so the next export dialog opens there.
            pt.RegWrite("Export_InitialDirectory", System.IO.Path.GetDirectoryName(fSaveFileDialog.FileName))
            pt.Dolgozom(Me, True)
            ' pt.Dolgozom brackets the export with True and False. The prompt to open the file
            ' appears only when DataGridExport returns True.
            If pt.DataGridExport(dgOrigin, fSaveFileDialog.FileName) Then
                If pt_MsgBox.MsgBox("Az adatok exportálása lefutott. Fájl neve: " & vbNewLine & fSaveFileDialog.FileName & vbNewLine & vbNewLine & "Megnyitása most alapértelmezett programmal?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Text) = MsgBoxResult.Yes Then
                    Try
                        ' Process.Start on the file name opens it with the program associated with
                        ' its extension. A failure is shown as a message instead of being raised.
                        Process.Start(fSaveFileDialog.FileName)
                    Catch ex As Exception
                        pt_MsgBox.MsgBox(ex.Message, MsgBoxStyle.Critical, Text)
                    End Try
                End If
            End If
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub PénznemekÉsBankszámlákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PénznemekÉsBankszámlákToolStripMenuItem.Click
        Dim fF_t_Torzskarbantarto As New frm_t_Torzskarbantarto
        Dim tInput As frm_t_Torzskarbantarto.FormInputElem
        ' The same reuse of tInput applies here. lKotelezo True, the mask ">L>L>L" and
        ' nTextBox_Minlength 3 set for "Pénznem" stay on every later element, because none of them
        ' reassigns those members.
        tInput = Nothing

        fF_t_Torzskarbantarto.Usr_lbl_leiras.Szoveg = "A pénznemek és kapcsolódó banki adatainak megadása. Csak az itt felvitt pénznemben állítható ki bizonylat.  A felesleges pénznem törölhető, még akkor is ha létezik bizonylat az adott pénznemben."

        tInput.cText = "Pénznem"
        tInput.cKontroll = controlTypes.textbox
        tInput.cTooltip = "Pénznem három betűs elnevezése (HUF, EUR, USD ...)"
        tInput.lKotelezo = True
        ' In the MaskedTextBox mask, ">" switches to upper case and "L" requires a letter, so
        ' typing "huf" gives "HUF". nTextBox_Minlength 3 then requires all three letters.
        tInput.cMaskedTextBox_Mask = ">L>L>L"
        tInput.lNyelvekEngedve = False
        ' Currency codes are not marked unique, unlike unit and payment method names.
        tInput.lEgyediErtek = False
        tInput.nTextBox_Minlength = 3
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Tizedesek használata"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Bejelölése esetén a bruttó összeg tizedesjegyekkel jelenik meg. Ellenkező esetben egész értékre lesz kerekítve."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Bankszámlaszám"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 50
        tInput.cTooltip = "Pénznemhez tartozó bankszámlaszám."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Bank neve, címe"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 50
        tInput.cTooltip = "Pénznemhez tartozó bank neve és címe."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "IBAN"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.cTooltip = "Pénznemhez tartozó IBAN kód, elsősorban nemzetközi utalások esetén szükséges."
        tInput.nTextBox_Maxlength = 50
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "SWIFT"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 50
        tInput.cTooltip = "Pénznemhez tartozó SWIFT kód, elsősorban nemzetközi utalások esetén szükséges."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Alapértelmezett"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Ez az pénznem és bankszámla legyen az alapételmezett."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "id"
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)


        fF_t_Torzskarbantarto.cSqlTableName = "pt_t_penznemekesbankszamlak"
        pt.ShowForm(fF_t_Torzskarbantarto, fF_t_Torzskarbantarto.ToolTip1, Me, PénznemekÉsBankszámlákToolStripMenuItem, False, True)
    End Sub

    Private Sub FizetésiMódokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FizetésiMódokToolStripMenuItem.Click
        Dim fF_t_Torzskarbantarto As New frm_t_Torzskarbantarto
        Dim tInput As frm_t_Torzskarbantarto.FormInputElem
        tInput = Nothing

        fF_t_Torzskarbantarto.Usr_lbl_leiras.Szoveg = "Fizetési módok karbantartása."

        tInput.cText = "Fizetési mód"
        tInput.cKontroll = controlTypes.textbox
        tInput.cTooltip = "Ezzel a megnevezéssel szerepel a fizetési mód a bizonylatokon."
        tInput.nTextBox_Maxlength = 30
        tInput.lKotelezo = True
        tInput.lEgyediErtek = True
        tInput.lNyelvekEngedve = True
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Befizetés pénztárba"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Az így kiállított bizonylatok alapján a befizetett összeg a házipénztárba kerül."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Számlát állítsa kifizetettre"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Az így kiállított számla azonnal kifizetett státuszba kerül."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        ' The number of days is limited to 0 through 365.
        tInput.cText = "Alapértelmezett fizetési határidő napokban"
        tInput.cKontroll = controlTypes.NumericUpDown
        tInput.cTooltip = "Az így kiállított számla azonnal kifizetett státuszba kerül."
        tInput.nNumericUpDown_Min = 0
        tInput.nNumericUpDown_Max = 365
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Sárga csekk nyomtatása"
        tInput.cKontroll = controlTypes.combobox
        tInput.cComboBox_SqlIdCel = "pt_x_sargacsekknyomtatasimodok_id"
        tInput.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' Printing modes are listed in id order, and ID is the value written to
        ' pt_x_sargacsekknyomtatasimodok_id.
        tInput.cComboBox_SqlCommand = "SELECT [Sárga csekk nyomtatása],ID FROM pt_x_sargacsekknyomtatasimodok ORDER BY [id]"
        tInput.cTooltip = "Bizonylat brutttó értékével és címzettjével azonos tartalmú sárga csekk nyomtatása."
        tInput.lKotelezo = True
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Megjegyzés"
        tInput.cKontroll = controlTypes.CheckedListBox_textbox
        tInput.nTextBox_Maxlength = 150
        tInput.cTooltip = "Fizetési mód hosszabb elnevezése, leírása. Adatátadás esetén ebben is keresi a program a fizetési módot."
        tInput.lKotelezo = False
        tInput.lEgyediErtek = False
        ' MultiLine also carries over to the following checkbox and id elements, since they do not
        ' reassign it.
        tInput.lTextBox_MultiLine = True
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Alapértelmezett"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Új bizonylat készítésekor, ha az ügyfélhez nincs beállítva fizetési mód, akkor ez legyen kiválasztva."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "Aktív"
        tInput.cKontroll = controlTypes.checkbox
        tInput.cTooltip = "Új bizonylat csak aktív fizetésimódal készíthető."
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)

        tInput.cText = "id"
        fF_t_Torzskarbantarto.AddFormInputElem(tInput)


        fF_t_Torzskarbantarto.cSqlTableName = "pt_v_t_fizetesimod"
        pt.ShowForm(fF_t_Torzskarbantarto, fF_t_Torzskarbantarto.ToolTip1, Me, FizetésiMódokToolStripMenuItem, False, True)
    End Sub

End Class
