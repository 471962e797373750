Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Devart.Data.PostgreSql
Imports most

''' <summary>
''' A főprogram, ahogy a tesztek használják. A tesztadatbázist (most_teszt) a program maga hozza létre
''' az első bejelentkezéskor; a felhasználó módján indul (frm_Main saját STA szálon, üzenetkezeléssel,
''' ahogy a My.Application indítja), a bejelentkező ablakon és az első indítás ablakain át. A bemutató
''' cég modulválasztása a következő indításkor érvényes, ezért a program kilép és újraindul.
''' A helyi PostgreSQL szerver jelszava: MOST_POSTGRESQLLOCALHOST_PASSWORD, különben a program
''' konfigurációjában megadott.
''' </summary>
Public Class MostProgram
    Implements IDisposable

    ''' <summary>A tesztadatbázis neve; a MOST_TESZT_ADATBAZIS környezeti változó felülírja (párhuzamos futtatásokhoz).</summary>
    Public Shared ReadOnly Adatbazis As String = If(Environment.GetEnvironmentVariable("MOST_TESZT_ADATBAZIS"), "most_teszt")
    Public Const Felhasznalo As String = "Rendszergazda"
    Public Const Jelszo As String = "1234"

    ''' <summary>A futó program főablaka (a UI szál frm_Main alapértelmezett példánya).</summary>
    Public Foablak As frm_Main
    ''' <summary>A program hibái: a UI szálon el nem kapott kivételek és a megjelent frm_x_HibaUz ablakok szövege.</summary>
    Public ReadOnly Hibak As New List(Of String)
    ''' <summary>Az indításkor megválaszolt ablakok és üzenetek, sorrendben.</summary>
    Public ReadOnly Valaszok As New List(Of String)
    Public ReadOnly PgJelszo As String

    Private UISzal As Thread
    Private lNemValaszol As Boolean                      ' a UI szál egyszer már nem válaszolt: a többi hívás ne várjon rá újra
    Private Hivo As Control                              ' a UI szálon létrehozott vezérlő: ezen át fut a UI() és az Indit()
    Private nHivoAblak As IntPtr                         ' a Hivo ablakleírója: az üzenetei a UI szál saját sorába kerülnek
    Private ReadOnly Latott As New HashSet(Of Form)      ' a már megválaszolt ablakok (csak a UI szálon)
    Private nFigyeles As Integer                         ' 1, amíg a hiba-ablakok vizsgálata a UI szálon vár
    Private cLeallt As String                            ' a kilépéssel záruló hiba szövege: a program nem megy tovább

    Public Sub New()
        PgJelszo = Environment.GetEnvironmentVariable("MOST_POSTGRESQLLOCALHOST_PASSWORD")
        If PgJelszo Is Nothing Then
            PgJelszo = ConfigurationManager.OpenExeConfiguration(GetType(frm_Main).Assembly.Location).AppSettings.Settings("PostgreSqlLocalhost.Password").Value
            Environment.SetEnvironmentVariable("MOST_POSTGRESQLLOCALHOST_PASSWORD", PgJelszo)
        End If
        Vegrehajt("postgres", "DROP DATABASE IF EXISTS " & Adatbazis & " WITH (FORCE)")
        ' Első használat ezen a gépen: a program gépi beállításai (a futtató exe szakasza) még üresek.
        Try
            DeleteSetting("most", Path.GetDirectoryName(Application.ExecutablePath) & "\" & Path.GetFileName(Application.ExecutablePath))
        Catch
        End Try
        ' A program az emlékeztetőt a saját exe-je mellett keresi: itt ez a tesztfuttató, amelyet a
        ' bejelentkezés elindítana. A felhasználó beállítása: az emlékeztető ne induljon.
        SaveSetting("most", "Beállítások", "MostEmlekeztetoInditasa", "0")
        ' A Ghostscript helyettesítője (gswin32c.exe) is a futtató exe mellé kell, ahogy a build a most.exe mellé teszi.
        Dim cGs = Path.Combine(Application.StartupPath, "gswin32c.exe"), cGsForras = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gswin32c.exe")
        If Not File.Exists(cGs) OrElse Not File.ReadAllBytes(cGs).SequenceEqual(File.ReadAllBytes(cGsForras)) Then File.Copy(cGsForras, cGs, True)
        Bejelentkezes(Inditas())
        InditasBefejezese()
        Ujrainditas()
    End Sub

    ''' <summary>
    ''' A program indítása: az frm_Main alapértelmezett példánya új STA szálon, üzenetkezeléssel. A
    ''' megjelent (betöltött) bejelentkező ablakkal tér vissza; lBejelentkezoAblak = False esetén
    ''' (belépési képernyő átlépése) nem vár rá, Nothing-gal tér vissza.
    ''' </summary>
    Public Function Inditas(Optional lBejelentkezoAblak As Boolean = True) As frm_Login
        Foablak = Nothing
        Hivo = Nothing
        nFigyeles = 0
        lNemValaszol = False
        UISzal = New Thread(
            Sub()
                Application.EnableVisualStyles()
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                RemoveHandler Application.ThreadException, AddressOf SzalHiba
                AddHandler Application.ThreadException, AddressOf SzalHiba
                Dim h As New Control
                nHivoAblak = h.Handle    ' a BeginInvoke-hoz ablakleíró kell
                Hivo = h
                Foablak = most.My.MyProject.Forms.frm_Main
                Application.Run(Foablak)
                h.Dispose()
            End Sub)
        UISzal.SetApartmentState(ApartmentState.STA)
        UISzal.IsBackground = True
        UISzal.Start()
        Varj(Function() Foablak IsNot Nothing)
        If Not lBejelentkezoAblak Then Return Nothing
        Dim f = Ablak(Of frm_Login)()
        Varj(Function() UI(Function() Not f.tmr_Load.Enabled))
        Return f
    End Function

    ''' <summary>
    ''' A bejelentkező ablak kitöltése a felhasználó módján (Adatelérés: "Ezen a gépen", most_teszt;
    ''' Felhasználó: név, jelszó), majd a Rendben gomb. Nem várja meg a belépést.
    ''' </summary>
    Public Sub Bejelentkezes(f As frm_Login, Optional cJelszo As String = Jelszo, Optional cFelhasznalo As String = Felhasznalo)
        UI(Sub()
               f.TabControl1.SelectedTab = f.TabPage2
               Kattint(f.lnk_EzenAGepen)
               f.txt_SqlAdatbazis.Text = Adatbazis
               f.TabControl1.SelectedTab = f.TabPage1
               f.txt_FelhasznaloNeve.Text = cFelhasznalo
               f.txt_FelhasznaloJelszava.Text = cJelszo
           End Sub)
        Indit(Sub() f.cmd_Rendben.PerformClick())
    End Sub

    ''' <summary>
    ''' Bejelentkezés után az indítás végéig megválaszolja az első indítás ismert ablakait és
    ''' üzeneteit; váratlan ablakra vagy programhibára a szövegével hibát dob.
    ''' </summary>
    Public Sub InditasBefejezese()
        Dim nKesz As Integer = 0
        Varj(Function()
                 Dim a = UI(Function()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x IsNot Foablak AndAlso Not x.IsMdiChild AndAlso
                                    Not TypeOf x Is frm_X_Dolgozom AndAlso Not TypeOf x Is frm_Login AndAlso Not TypeOf x Is frm_x_HibaUz AndAlso Not Latott.Contains(x))
                                If f Is Nothing Then Return Nothing
                                Dim v = InditasiValasz(f)
                                If v Is Nothing Then Throw New InvalidOperationException("Váratlan ablak az indításkor: " & Leiras(f))
                                Latott.Add(f)
                                Valaszok.Add(Leiras(f))
                                Return v
                            End Function)
                 If a IsNot Nothing Then
                     Thread.Sleep(300)
                     Indit(a)
                     nKesz = 0
                 ElseIf UI(Function() Foablak.lBelepve AndAlso Foablak.Visible AndAlso Foablak.KilépésToolStripMenuItem.Enabled) Then
                     nKesz += 1
                 Else
                     nKesz = 0
                 End If
                 Return nKesz >= 3
             End Function, 300)
    End Sub

    ' Az első indítás ismert ablakai és üzenetei, és a felhasználó válasza rájuk (a UI szálon).
    Private Function InditasiValasz(f As Form) As Action
        Dim c As String = UzenetSzovege(f)
        If c IsNot Nothing Then
            If c.Contains("még nem létezik, üres adatbázis létrehozása?") Then Return Sub() GombNyomas(f, DialogResult.Yes)
            If c.StartsWith("Gratulálunk") OrElse c.Contains("updates.example") OrElse c.StartsWith("A beállítás mentve.") Then Return Sub() GombNyomas(f, DialogResult.OK)
            Return Nothing
        End If
        Dim b = TryCast(f, frm_F_Beallitasok)
        If b IsNot Nothing Then Return Sub() b.cmd_Rendben.PerformClick()
        Dim d = TryCast(f, frm_x_DemoModulokBeKiKapcsolasa)
        If d IsNot Nothing Then
            Return Sub()
                       Kattint(d.lnk_Mind)
                       d.cmd_Rendben.PerformClick()
                   End Sub
        End If
        Dim h = TryCast(f, frm_x_PtHirlevelFeliratkozas)
        If h IsNot Nothing Then
            Return Sub()
                       h.chk_Nem.Checked = True
                       h.cmd_Rendben.PerformClick()
                   End Sub
        End If
        Return Nothing
    End Function

    ''' <summary>Kilépés a Fájl > Kilépés menüponttal; megvárja, hogy a program UI szála véget érjen.</summary>
    Public Sub Kilepes()
        Dim f As Form = Foablak
        Menu("KilépésToolStripMenuItem")
        ' Monón a bezárt főablak után az Application.Run néha ablak nélkül fut tovább: a program ekkor
        ' már véget ért, a szál üzenetkezelését a fixture zárja le (UISzalLeallitasa).
        Dim dBezarva As Date = Date.MaxValue
        Varj(Function()
                 If Not UISzal.IsAlive Then Return True
                 If (f.IsDisposed OrElse Not f.Visible) AndAlso dBezarva = Date.MaxValue Then dBezarva = Now
                 If dBezarva <> Date.MaxValue AndAlso Now > dBezarva.AddSeconds(5) Then
                     dBezarva = Now
                     UISzalLeallitasa()
                 End If
                 Return False
             End Function, 60)
    End Sub

    ''' <summary>
    ''' A UI szál lezárása: az Application.ExitThread bezárja a szál ablakait, utána WM_QUIT a Hivo ablakának,
    ''' azaz a UI szál saját sorába. A Mono X11 rétegében az ExitThread a WM_QUIT-ot a főablaknak küldi (ha
    ''' annak ablakleírója már megszűnt, az üzenet elvész), főablak nélkül pedig a réteg első szálának,
    ''' ami újraindítás után már nem él.
    ''' </summary>
    Private Sub UISzalLeallitasa()
        Try
            Hivo.BeginInvoke(New Action(Sub() Application.ExitThread()))
        Catch ex As InvalidOperationException
        End Try
        Dim m = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).
            First(Function(x) x.Name = "PostMessage" AndAlso x.GetParameters().Length = 4)
        m.Invoke(Nothing, {nHivoAblak, [Enum].ToObject(m.GetParameters()(1).ParameterType, &H12), IntPtr.Zero, IntPtr.Zero})
    End Sub

    ''' <summary>Kilépés, új indítás (új frm_Main, új UI szál) és bejelentkezés (alapból a rendszergazdaként), ahogy a felhasználó teszi.</summary>
    Public Sub Ujrainditas(Optional cFelhasznalo As String = Felhasznalo, Optional cJelszo As String = Jelszo)
        Kilepes()
        Bejelentkezes(Inditas(), cJelszo, cFelhasznalo)
        InditasBefejezese()
    End Sub

    Private Sub SzalHiba(sender As Object, e As ThreadExceptionEventArgs)
        SyncLock Hibak
            Hibak.Add(e.Exception.ToString())
        End SyncLock
    End Sub

    ' A UI szálon: a megjelent hiba-ablakok (frm_x_HibaUz) szövege a Hibak közé kerül, és a felhasználó
    ' módján továbblép (Folytatás). A kilépéssel záruló hibánál nem kattint: a program leállt.
    Private Sub HibaAblakok()
        For Each h In Application.OpenForms.OfType(Of frm_x_HibaUz)().Where(Function(x) x.Visible AndAlso Not Latott.Contains(x)).ToList()
            Latott.Add(h)
            Dim c As String = "frm_x_HibaUz: " & h.UsrTextMgjelenito_HibaSzovege.TextBox1.Text.Trim()
            SyncLock Hibak
                Hibak.Add(c)
            End SyncLock
            If h.lAbort Then
                cLeallt = c
            Else
                h.cmd_Rendben.PerformClick()
                ' Monón a Folytatás (Me.Enabled = False, majd Me.Close()) nem zárja be az ablakot: a letiltott
                ' ablak a bezárást elutasítja. Hogy a további tesztek fussanak, a fixture zárja be.
                If h.Visible Then
                    h.Enabled = True
                    h.Close()
                End If
            End If
        Next
    End Sub

    ' A HibaAblakok vizsgálatát a UI szálra küldi, ha az előző már lefutott (nem vár rá).
    Private Sub HibaAblakokFigyelese()
        Dim h = Hivo
        If h Is Nothing OrElse Interlocked.Exchange(nFigyeles, 1) = 1 Then Return
        Try
            h.BeginInvoke(New Action(Sub()
                                         Try
                                             HibaAblakok()
                                         Finally
                                             nFigyeles = 0
                                         End Try
                                     End Sub))
        Catch
            nFigyeles = 0
        End Try
    End Sub

    ''' <summary>Hibát dob a program eddig jelzett hibáinak szövegével, és üríti a listát. Minden teszt végén.</summary>
    Public Sub NincsHiba()
        Try
            If UISzal.IsAlive AndAlso cLeallt Is Nothing Then UI(Sub() HibaAblakok())
        Catch
        End Try
        Dim a As String()
        SyncLock Hibak
            a = Hibak.ToArray()
            Hibak.Clear()
        End SyncLock
        Assert.True(a.Length = 0, "A program hibát jelzett:" & vbCrLf & String.Join(vbCrLf, a))
    End Sub

    ''' <summary>
    ''' Megvárja, hogy a program a részletet tartalmazó hibát jelezze (pl. egy elérhetetlen külső
    ''' kiszolgáló miatt, ahogy a kód jelenti), majd a jelzett hibákat törli és visszaadja a szövegüket.
    ''' </summary>
    Public Function VartHiba(cReszlet As String, Optional nMasodperc As Integer = 60) As String
        Dim dVege As Date = Now.AddSeconds(nMasodperc)
        Do
            HibaAblakokFigyelese()
            SyncLock Hibak
                If Hibak.Any(Function(x) x.Contains(cReszlet)) Then
                    Dim c As String = String.Join(vbCrLf, Hibak)
                    Hibak.Clear()
                    Return c
                End If
            End SyncLock
            If Now > dVege Then Throw New TimeoutException("A várt hiba nem jelent meg: " & cReszlet & HibakSzovege())
            Thread.Sleep(100)
        Loop
    End Function

    Public Sub UI(a As Action)
        UI(Function()
               a()
               Return True
           End Function)
    End Sub

    ''' <summary>A függvény a program UI szálán; a kivételét itt dobja tovább. Közben a hiba-ablakokat figyeli.</summary>
    Public Function UI(Of T)(f As Func(Of T)) As T
        Dim eredmeny As T = Nothing
        Dim hiba As Exception = Nothing
        Dim nHibak As Integer = Hibak.Count
        If cLeallt IsNot Nothing Then Throw New InvalidOperationException("A program leállt: " & cLeallt)
        If lNemValaszol Then Throw New TimeoutException("A program UI szála korábban sem válaszolt.")
        If Not Hivo.InvokeRequired Then Return f()
        Dim ar = Hivo.BeginInvoke(New Action(Sub()
                                                 Try
                                                     eredmeny = f()
                                                 Catch ex As Exception
                                                     hiba = ex
                                                 End Try
                                             End Sub))
        Dim dVege As Date = Now.AddSeconds(120)
        While Not ar.AsyncWaitHandle.WaitOne(200)
            HibaAblakokFigyelese()
            If Hibak.Count > nHibak Then Throw New InvalidOperationException("A program hibát jelzett:" & vbCrLf & String.Join(vbCrLf, Hibak.Skip(nHibak)))
            If Now > dVege OrElse Not UISzal.IsAlive Then
                lNemValaszol = True
                Throw New TimeoutException("A program UI szála nem válaszol." & HibakSzovege())
            End If
        End While
        If hiba IsNot Nothing Then ExceptionDispatchInfo.Capture(hiba).Throw()
        Return eredmeny
    End Function

    ''' <summary>
    ''' Elindít egy felhasználói műveletet (pl. modális ablakot nyitót) a UI szálon, és nem várja meg.
    ''' Amit dob, a program el nem kapott hibáihoz kerül.
    ''' </summary>
    Public Sub Indit(a As Action)
        Hivo.BeginInvoke(New Action(Sub()
                                        Try
                                            a()
                                        Catch ex As Exception
                                            SyncLock Hibak
                                                Hibak.Add(ex.ToString())
                                            End SyncLock
                                        End Try
                                    End Sub))
    End Sub

    ''' <summary>Vár, amíg a feltétel teljesül; hibát dob lejáratkor vagy ha közben a program hibát jelez.</summary>
    Public Sub Varj(f As Func(Of Boolean), Optional nMasodperc As Integer = 30)
        Dim nHibak As Integer = Hibak.Count
        Dim dVege As Date = Now.AddSeconds(nMasodperc)
        Do
            HibaAblakokFigyelese()
            If Hibak.Count > nHibak Then Throw New InvalidOperationException("A program hibát jelzett:" & vbCrLf & String.Join(vbCrLf, Hibak.Skip(nHibak)))
            If f() Then Return
            If Now > dVege Then Throw New TimeoutException("A várt állapot nem állt be." & vbCrLf & "Nyitott ablakok: " & NyitottAblakok() & HibakSzovege())
            Thread.Sleep(50)
        Loop
    End Sub

    Private Function HibakSzovege() As String
        SyncLock Hibak
            Return If(Hibak.Count = 0, "", vbCrLf & "Hibák:" & vbCrLf & String.Join(vbCrLf, Hibak))
        End SyncLock
    End Function

    Private Function NyitottAblakok() As String
        Try
            Dim c As String = Nothing
            Dim ar = Hivo.BeginInvoke(New Action(Sub() c = String.Join("; ", Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).Select(Function(x) Leiras(x)))))
            Return If(ar.AsyncWaitHandle.WaitOne(2000), c, "(a UI szál foglalt)")
        Catch
            Return "(a program nem fut)"
        End Try
    End Function

    Private Shared Function Leiras(f As Form) As String
        Return f.GetType().Name & " '" & f.Text & "'" & If(UzenetSzovege(f) Is Nothing, "", ": " & UzenetSzovege(f))
    End Function

    ''' <summary>Az adott típusú látható nyitott ablak (MDI gyermekablak is), ha megjelent és betöltődött.</summary>
    Public Function Ablak(Of T As Form)(Optional nMasodperc As Integer = 30) As T
        Dim f As T = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible))
                 Return f IsNot Nothing
             End Function, nMasodperc)
        Thread.Sleep(300)
        Return f
    End Function

    ''' <summary>
    ''' Megvárja, hogy a UI szál ne egy betöltés Application.DoEvents-ében járjon (pl. az ablak Shown-kezelője
    ''' lefutott): az ott feldolgozott bezárás a még futó betöltés alatt szüntetné meg az ablakot.
    ''' </summary>
    Public Sub Tetlen()
        ' A legbelső üzenetkezelő hurok dönt: egy DoEvents-ben nyílt modális ablak saját hurka (RunLoop) már tétlen.
        Varj(Function() UI(Function() New Diagnostics.StackTrace().GetFrames().Select(Function(x) If(x.GetMethod() Is Nothing, "", x.GetMethod().Name)).
                                FirstOrDefault(Function(c) c = "DoEvents" OrElse c = "RunLoop") <> "DoEvents"))
    End Sub

    ''' <summary>A főablak menüjének, eszköztárának vagy állapotsorának elnevezett eleme (pl. "ÚjSzámlaKészítéseToolStripMenuItem").</summary>
    Public Function MenuElem(cNev As String) As ToolStripItem
        Dim m = UI(Function() Savok(Foablak).SelectMany(Function(s) Elemek(s.Items.Cast(Of ToolStripItem)())).FirstOrDefault(Function(x) x.Name = cNev))
        Assert.True(m IsNot Nothing, "Nincs ilyen menüpont: " & cNev)
        Return m
    End Function

    ''' <summary>
    ''' A menüpont kiválasztása, ahogy a felhasználó teszi: ellenőrzi, hogy ő és a menük, amelyekben
    ''' van, engedélyezettek és láthatók, majd rákattint (Indit: modális ablakot is nyithat).
    ''' </summary>
    Public Function Menu(cNev As String) As ToolStripItem
        Dim m = MenuElem(cNev)
        ' A program hiba-ablaka (modális) letiltja a főablakot: a fixture előbb azt zárja le, ahogy a Varj teszi.
        UI(Sub() HibaAblakok())
        Dim cNemElerheto As String = UI(Function()
                                            Dim x As ToolStripItem = m
                                            While x IsNot Nothing
                                                If Not x.Enabled OrElse Not x.Available Then Return x.Name & If(x.Enabled, " rejtett", " tiltott")
                                                x = x.OwnerItem
                                            End While
                                            Return Nothing
                                        End Function)
        Assert.True(cNemElerheto Is Nothing, "A menüpont nem érhető el: " & cNemElerheto)
        ' A felhasználó kattintása bezárja a nyitott lenyíló listát (pl. a belépéskor lenyílt Értesítéseket);
        ' Monón a nyitva hagyott lista a főablak bezárásakor NullReferenceException-t dob.
        UI(Sub()
               For Each d In Savok(Foablak).SelectMany(Function(s) Elemek(s.Items.Cast(Of ToolStripItem)())).OfType(Of ToolStripDropDownItem)().Where(Function(x) x.DropDown.Visible).ToList()
                   d.HideDropDown()
               Next
           End Sub)
        Indit(Sub() m.PerformClick())
        Return m
    End Function

    Private Shared Function Savok(c As Control) As IEnumerable(Of ToolStrip)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) If(TypeOf x Is ToolStrip, {CType(x, ToolStrip)}, Savok(x)))
    End Function

    Private Shared Function Elemek(a As IEnumerable(Of ToolStripItem)) As IEnumerable(Of ToolStripItem)
        Return a.SelectMany(Function(x) {x}.Concat(If(TypeOf x Is ToolStripDropDownItem, Elemek(CType(x, ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem)()), Enumerable.Empty(Of ToolStripItem)())))
    End Function

    ''' <summary>
    ''' Megvárja az üzenetablakot (MessageBox), amelynek szövegében a részlet szerepel, megnyomja a
    ''' gombot, megvárja a bezárását, és visszaadja a teljes szövegét.
    ''' </summary>
    Public Function Valasz(cReszlet As String, gomb As DialogResult) As String
        Dim f As Form = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso If(UzenetSzovege(x), "").Contains(cReszlet)))
                 Return f IsNot Nothing
             End Function)
        Dim c As String = UzenetSzovege(f)
        Thread.Sleep(200)
        Indit(Sub() GombNyomas(f, gomb))
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
        Return c
    End Function

    ''' <summary>Az üzenetablak (Mono: MessageBox+MessageBoxForm) szövege; más ablaknál Nothing.</summary>
    Public Shared Function UzenetSzovege(f As Form) As String
        If f.GetType().DeclaringType IsNot GetType(MessageBox) Then Return Nothing
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ' Az üzenetablak gombja (OK, Yes, No, Cancel…) a UI szálon.
    Private Shared Sub GombNyomas(f As Form, gomb As DialogResult)
        ' A felirat dönt előbb: Monón a YesNoCancel üzenet "No" gombjának DialogResult-ja is Cancel.
        Dim g = f.Controls.OfType(Of Button)()
        Dim gb = If(g.FirstOrDefault(Function(b) b.Text.Replace("&", "") = gomb.ToString()), g.First(Function(b) b.DialogResult = gomb))
        gb.PerformClick()
    End Sub

    ''' <summary>
    ''' Megvárja a fájlválasztó ablakot (Open/SaveFileDialog; Mono: CommonDialog+DialogForm), a
    ''' fájlnév mezőbe írja az útvonalat, és megnyomja a Megnyitás/Mentés gombját.
    ''' </summary>
    Public Sub FajlValasztas(cUtvonal As String)
        Dim f As Form = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog)))
                 Return f IsNot Nothing
             End Function)
        Thread.Sleep(200)
        Dim d As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Dim Mezo = Function(cNev As String) GetType(FileDialog).GetField(cNev, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)
        UI(Sub() CType(Mezo("fileNameComboBox"), ComboBox).Text = cUtvonal)
        Indit(Sub() CType(Mezo("openSaveButton"), Button).PerformClick())
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ''' <summary>A mappaválasztó (FolderBrowserDialog; Mono: CommonDialog+DialogForm): a mappa kiválasztása és OK.</summary>
    Public Sub MappaValasztas(cMappa As String)
        Const bf = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim f As Form = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog) AndAlso
                                                                                               TypeOf x.GetType().GetField("owner", bf).GetValue(x) Is FolderBrowserDialog))
                 Return f IsNot Nothing
             End Function)
        Thread.Sleep(200)
        Dim d = CType(f.GetType().GetField("owner", bf).GetValue(f), FolderBrowserDialog)
        UI(Sub() d.SelectedPath = cMappa)
        Indit(Sub() CType(GetType(FolderBrowserDialog).GetField("okButton", bf).GetValue(d), Button).PerformClick())
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ''' <summary>
    ''' Megvárja a színválasztó ablakot (ColorDialog; Mono: CommonDialog+DialogForm), kiválasztja a
    ''' színt és megnyomja az OK-t; szin = Nothing esetén a Mégse gombot.
    ''' </summary>
    Public Sub SzinValasztas(szin As Drawing.Color?)
        Dim f As Form = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog) AndAlso
                                                                                               TypeOf x.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(x) Is ColorDialog))
                 Return f IsNot Nothing
             End Function)
        Thread.Sleep(200)
        Dim d = CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ColorDialog)
        If szin.HasValue Then UI(Sub() d.Color = szin.Value)
        Dim b = CType(GetType(ColorDialog).GetField(If(szin.HasValue, "okButton", "cancelButton"), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), Button)
        Indit(Sub() b.PerformClick())
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ''' <summary>
    ''' Megvárja a szövegbekérő ablakot (InputBox; Mono: címke, szövegmező, OK/Cancel egy sima
    ''' Form-on), amelynek kérdésében a részlet szerepel, beírja a szöveget és megnyomja az OK-t.
    ''' </summary>
    Public Sub Beiras(cReszlet As String, cSzoveg As String)
        Dim f As Form = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType() Is GetType(Form) AndAlso
                                                                                               x.Controls.OfType(Of Label)().Any(Function(l) l.Text.Contains(cReszlet))))
                 Return f IsNot Nothing
             End Function)
        Thread.Sleep(200)
        UI(Sub() f.Controls.OfType(Of TextBox)().First().Text = cSzoveg)
        Indit(Sub() f.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick())
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ''' <summary>
    ''' A program újraindulása (Application.Restart): a tesztfuttatóban nincs belépési assembly, így a
    ''' Restart NotSupportedException-t dob. Ezt megvárja és törli, majd a program helyett kilép,
    ''' újraindítja és bejelentkezik a felhasználó módján.
    ''' </summary>
    Public Sub Ujraindulas()
        Const cRestart As String = "System.NotSupportedException: The method 'Restart' is not supported"
        Dim nRestart As Integer = 0
        Dim dVege As Date = Now.AddSeconds(120)
        While nRestart = 0 AndAlso Now < dVege
            HibaAblakokFigyelese()
            Thread.Sleep(100)
            SyncLock Hibak
                nRestart = Hibak.RemoveAll(Function(c) c.StartsWith(cRestart))
            End SyncLock
        End While
        NincsHiba()
        Assert.True(nRestart = 1, "A program nem indult újra.")
        Kilepes()
        Bejelentkezes(Inditas())
        InditasBefejezese()
    End Sub

    ' Billentyű a vezérlőn (lenyomás és felengedés), ahogy a felhasználó.
    Public Sub Billentyu(c As Control, k As Keys)
        Indit(Sub()
                  GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
                  GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
              End Sub)
    End Sub

    ''' <summary>Kattintás egy hivatkozáscímkén, ahogy a felhasználó teszi (a UI szálon hívandó).</summary>
    Public Shared Sub Kattint(lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    Private Function Kapcsolat(cDb As String) As PgSqlConnection
        Dim b As New PgSqlConnectionStringBuilder With {.Host = "127.0.0.1", .Database = cDb, .UserId = "postgres", .Password = PgJelszo, .Pooling = False}
        Return New PgSqlConnection(b.ConnectionString)
    End Function

    Private Sub Vegrehajt(cDb As String, cSql As String)
        Using c = Kapcsolat(cDb), cmd As New PgSqlCommand(cSql, c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Lekérdezés a most_teszt adatbázisból külön kapcsolaton. Az értékek paraméterek (? helyükön,
    ''' sorrendben); a [Mezőnév] alak, ahogy a program írja, "Mezőnév" lesz.
    ''' </summary>
    Public Function Sql(cSql As String, ParamArray aErtekek() As Object) As DataTable
        Dim dt As New DataTable
        Using c = Kapcsolat(Adatbazis), cmd As New PgSqlCommand(cSql.Replace("[", """").Replace("]", """"), c)
            For i = 0 To aErtekek.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, aErtekek(i))
            Next
            Call New PgSqlDataAdapter(cmd).Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>A lekérdezés első sorának első értéke (Nothing, ha nincs sor vagy az érték NULL).</summary>
    Public Function SqlErtek(cSql As String, ParamArray aErtekek() As Object) As Object
        Dim dt = Sql(cSql, aErtekek)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    ' Egy usr_datagridview rácsának adott oszlopában látható értékek (a UI szálon olvasva).
    Public Function RacsErtekek(g As usr_datagridview, cOszlop As String) As List(Of String)
        Return UI(Function() g.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso g.DataGridView1.Columns.Contains(cOszlop)).Select(Function(r) CStr(If(r.Cells(cOszlop).Value, "").ToString())).ToList())
    End Function

    ' A Számlák megtekintése ablak kijelölt számlájának érvénytelenítése nyomtatás nélkül (lKifizetett: az
    ' érvénytelenítő számla kifizetett állapotú).
    Public Sub Ervenytelenites(f As frm_M_BizonylatMuveletek, Optional lKifizetett As Boolean = False)
        Indit(Sub() f.cmd_Ervenytelenit.PerformClick())
        Valasz("SZÁMLA érvénytelenítésére készül", DialogResult.Yes)
        Dim e = Ablak(Of frm_M_BizonylatMuveletek_SzamlaErvenytelenites)()
        UI(Sub()
               If lKifizetett Then e.chk_LegyenKifizetettAllapotu.Checked = True
               e.chk_NeNyomtasson.Checked = True
           End Sub)
        Indit(Sub() e.cmd_Rendben.PerformClick())
        Valasz("A bizonylat érvénytelenítése megtörtént!", DialogResult.OK)
    End Sub

    ' A rácsban az oszlop adott értékű sorának kiválasztása (aktuális sor), ha már látszik.
    Public Sub RacsSorValaszt(g As usr_datagridview, cOszlop As String, cErtek As String)
        Varj(Function() RacsErtekek(g, cOszlop).Contains(cErtek))
        UI(Sub()
               Dim r = g.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(If(x.Cells(cOszlop).Value, "").ToString()) = cErtek)
               g.DataGridView1.ClearSelection()
               g.DataGridView1.CurrentCell = r.Cells(g.DataGridView1.Columns(cOszlop).Index)
               r.Selected = True
           End Sub)
    End Sub

    ' A rácsban az oszlop adott értékű sorában a másik oszlop cellájának szerkesztése, ahogy a
    ' felhasználó: a cellába írja az új értéket, majd elhagyja a cellát.
    Public Sub RacsCellaBeiras(g As usr_datagridview, cOszlop As String, cErtek As String, cSzerkesztettOszlop As String, cUjErtek As String)
        RacsSorValaszt(g, cOszlop, cErtek)
        UI(Sub()
               Dim d = g.DataGridView1
               d.CurrentCell = d.CurrentRow.Cells(cSzerkesztettOszlop)
               Assert.True(d.BeginEdit(True), "A cella nem szerkeszthető: " & cSzerkesztettOszlop)
               d.EditingControl.Text = cUjErtek
               d.EndEdit()
           End Sub)
    End Sub

    ' Ügyfél és tétel a törzsben (ha még nincs): az id-jük.
    Public Function Ugyfel(cNev As String) As Integer
        Dim o = SqlErtek("SELECT [id] FROM pt_t_ugyfel WHERE [Számlázási név]=?", cNev)
        If o IsNot Nothing Then Return CInt(o)
        Return CInt(SqlErtek("INSERT INTO pt_t_ugyfel ([Ügyfélkód],[Számlázási név],[Adószám],[Adószám közösségi],[Számlázási település],[Számlázási irányítószám],[Számlázási ország],[Számlázási cím]," &
            "[Postázási név],[Postázási település],[Postázási irányítószám],[Postázási ország],[Postázási cím],[Kapcsolattartó neve],[Telefon],[Fax],[Email],[Megjegyzés],[Ügyfél bankszámla száma],[Ügyfél bank neve],[Ügyfél bank SWIFT],[Ügyfél bank IBAN]) " &
            "VALUES ('',?,'','','Budapest','1111','Magyarország','Fő utca 1.','','','','','','','','','','','','','','') RETURNING [id]", cNev))
    End Function

    Public Function Tetel(cNev As String, nNetto As Decimal) As Integer
        Dim o = SqlErtek("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés]=?", cNev)
        If o IsNot Nothing Then Return CInt(o)
        Return CInt(SqlErtek("INSERT INTO pt_t_tetel ([Megnevezés],[pt_t_mennyisegiegyseg_id],[ENG],[GER],[SLK],[ROM],[ITA],[Besorolási szám (VTSZ, SZJ, TESZOR)],[Cikkszám],[Eladási nettó egységár],[Eladási bruttó egységár],[Beszerzési nettó egységár],[pt_t_afakulcs_id],[Pénznem],[Szolgáltatás (nem vezet készletet)],[Szolgáltatás]) " &
            "VALUES (?,(SELECT MIN([id]) FROM pt_t_mennyisegiegyseg),'','','','','','','',?,?,?,(SELECT [id] FROM pt_t_afakulcs WHERE [ÁFA kulcs]=27 ORDER BY [id] LIMIT 1),'HUF',TRUE,TRUE) RETURNING [id]", cNev, nNetto, Math.Round(nNetto * 1.27D, 2), Math.Round(nNetto * 0.6D, 2)))
    End Function

    ' Bizonylat szöveges fájlban ([FILE_ELEJE] … [FILE_VEGE]): új vevő, Utalás, a pénznem (devizában az árfolyam), egy 27%-os tétel (2 × 1000).
    Public Shared Function BizonylatFajl(cWebesAzonosito As String, Optional cVevoEmail As String = "", Optional cPenznem As String = "HUF", Optional cArfolyam As String = "", Optional cTetel As String = "Teszt fájltétel") As String
        Return String.Join(vbCrLf, {"[FILE_ELEJE]", "[BIZONYLAT_TIPUSA]SZÁMLA", "[_VEVONEVE]Teszt Fájlvevő Kft." & If(cVevoEmail <> "", vbCrLf & "[VEVOEMAIL]" & cVevoEmail, ""), "[_VEVOIRSZAM]1111", "[_VEVOTELEPULES]Budapest",
            "[_VEVOCIM]Fő utca 2.", "[_FIZETESIMODNEVE]Utalás", "[_PENZNEM]" & cPenznem & If(cArfolyam <> "", vbCrLf & "[ARFOLYAM]" & cArfolyam, ""), "[_FIZETESIHATARIDO]" & Today.AddDays(8).ToString("yyyy-MM-dd"), "[WEBES_AZONOSITO]" & cWebesAzonosito,
            "[TERMEKEK_ELEJE]", "[TERMEK]", "[_MEGNEVEZES]" & cTetel, "[_AFAKULCS]27%", "[_MERTEKEGYSEG]Darab", "[_MENNYISEG]2", "[_EGYSEGARNETTO]1000", "[TERMEKEK_VEGE]", "[FILE_VEGE]"})
    End Function

    ''' <summary>
    ''' Belépés a "pultos" felhasználóként. A "Pultos" csoportját (ha még nincs) a rendszergazda hozza
    ''' létre: az Engedélyek ablak minden menüponthoz tiltott sort ad neki, ebből három menüpont
    ''' engedélyezett (Új számla készítése: megtekintés, felvitel; Bizonylat műveletek: megtekintés,
    ''' módosítás; Tételek és szolgáltatások: megtekintés), és a "HUF számlák" tömb.
    ''' </summary>
    Public Sub PultosBelepes()
        If SqlErtek("SELECT [id] FROM pt_t_felhasznalocsoportok WHERE [Felhasználó csoport elnevezése]='Pultos'") Is Nothing Then
            Dim nCsoport = CInt(SqlErtek("INSERT INTO pt_t_felhasznalocsoportok ([Felhasználó csoport elnevezése],[Aktív]) VALUES ('Pultos',TRUE) RETURNING [id]"))
            Sql("INSERT INTO pt_t_felhasznalo ([Név],[Bejelentkező név],[Jelszó],[Aktív],[pt_t_felhasznalocsoportok_id]) VALUES ('Pult Péter','pultos',?,TRUE,?) RETURNING [id]", pt.EncryptData("Pult-42"), nCsoport)
            Menu("EngedélyekToolStripMenuItem")
            Dim f = Ablak(Of frm_t_CsoportEngedelyek)()
            ' A betöltés a sorokat a folyamatjelző (DoEvents) után szúrja be: a csoport sorai jelzik a végét.
            Varj(Function() UI(Function() Not f.tmr_Load.Enabled) AndAlso CLng(SqlErtek("SELECT COUNT(*) FROM pt_t_felhasznalocsoportok_engedelyek WHERE [pt_t_felhasznalocsoportok_id]=?", nCsoport)) > 0)
            UI(Sub() f.Close())
            Sql("UPDATE pt_t_felhasznalocsoportok_engedelyek e SET [Megtekintés]=TRUE,[Felvitel]=m.[Almenü elem neve]='ÚjSzámlaKészítéseToolStripMenuItem',[Módosítás]=m.[Almenü elem neve]='BizonylatMűveletekToolStripMenuItem' FROM pt_x_menurendszer m " &
                "WHERE m.[id]=e.[pt_x_menurendszer_id] AND e.[pt_t_felhasznalocsoportok_id]=? AND m.[Almenü elem neve] IN ('ÚjSzámlaKészítéseToolStripMenuItem','BizonylatMűveletekToolStripMenuItem','TételekÉsSzolgáltatásokToolStripMenuItem') RETURNING e.[id]", nCsoport)
            Sql("INSERT INTO pt_t_bizonylat_tombok_engedelyek ([pt_t_bizonylat_tombok_id],[pt_t_felhasznalocsoportok_id]) SELECT [id],? FROM pt_t_bizonylat_tombok WHERE [Tömb elnevezése]='HUF számlák' AND NOT [Módosítva] RETURNING [id]", nCsoport)
        End If
        Ujrainditas("pultos", "Pult-42")
    End Sub

    ' A webes azonosítójú (fájlból, levélből, webáruházból készült) számla: nettó, bruttó, félbehagyott-e ("2000|2540|False").
    Public Function FajlbolSzamla(cWebesAzonosito As String) As String
        Return String.Join(";", Sql("SELECT [Bizonylat nettó érték],[Bizonylat bruttó érték],COALESCE([tmp],FALSE) FROM pt_m_bizonylat_fej WHERE [Webes azonosító]=?", cWebesAzonosito).Rows.Cast(Of DataRow)().
                           Select(Function(r) CDec(r(0)).ToString("0") & "|" & CDec(r(1)).ToString("0") & "|" & CStr(r(2))))
    End Function

    ' A Beállítások ablak: a megadott beállítások (a UI szálon), majd Rendben.
    Public Sub Beallitas(a As Action(Of frm_F_Beallitasok))
        Dim b = Beallitasok()
        UI(Sub() a(b))
        BeallitasokRendben(b)
    End Sub

    ' A grafikon ablak (frm_x_GrafikonEsTablazat) a menüpontból, az időszak beállítása és Frissítés után.
    Public Function GrafikonAblak(cMenu As String, dTol As Date, dIg As Date) As frm_x_GrafikonEsTablazat
        Menu(cMenu)
        Dim f = Ablak(Of frm_x_GrafikonEsTablazat)()
        UI(Sub()
               f.dtp_Tol.Value = dTol
               f.dtp_Ig.Value = dIg
               f.cmd_Frissites.PerformClick()
           End Sub)
        Return f
    End Function

    ' A grafikon ablak táblázatának sorai: a dátum (hó.nap) és az első nOszlop érték, "|" jellel elválasztva.
    Public Function GrafikonSorok(f As frm_x_GrafikonEsTablazat, Optional nOszlop As Integer = 1) As List(Of String)
        Return UI(Function() CType(f.grd_Tablazat.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", Enumerable.Range(0, nOszlop + 1).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("MM.dd"), Ertek(r(i)))))).ToList())
    End Function

    ' Egy érték szövegként: a számok tizedespont mellett legfeljebb két tizedessel, záró nullák nélkül.
    Public Shared Function Ertek(v As Object) As String
        If IsDBNull(v) OrElse v Is Nothing Then Return ""
        If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then Return CDec(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture)
        Return CStr(v)
    End Function

    ' Új bizonylat szerkesztője a főmenüből (tömbválasztóval, ha cTomb meg van adva).
    Public Function Szerkeszto(cMenu As String, cTomb As String) As frm_M_UjBizonylatRogzitese
        Menu(cMenu)
        If cTomb IsNot Nothing Then ' több tömb közül választ; egy tömbnél a program nem kérdez
            Dim t = Ablak(Of frm_M_UjBizonylatElottiTombvalaszto)()
            Varj(Function() UI(Function() t.lst_Tombok.FindStringExact(cTomb) >= 0))
            UI(Sub() t.lst_Tombok.SelectedIndex = t.lst_Tombok.FindStringExact(cTomb))
            Indit(Sub() t.cmd_UjBizonylat.PerformClick())
        End If
        Return Ablak(Of frm_M_UjBizonylatRogzitese)()
    End Function

    ' A szerkesztő Rögzítés és nyomtatás gombja → Kész ablak → a szerkesztő bezárul.
    Public Sub Rogzites(f As frm_M_UjBizonylatRogzitese)
        Indit(Sub() f.cmd_BizonylatNyomtatása.PerformClick())
        Dim rn = Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat)()
        Indit(Sub() rn.cmd_Rendben.PerformClick())
        Dim k = Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz)(120)
        Indit(Sub() k.cmd_Bezar.PerformClick())
        Varj(Function() UI(Function() Not Application.OpenForms.OfType(Of frm_M_UjBizonylatRogzitese)().Any(Function(x) x.Visible)))
    End Sub

    ' Új bizonylat: szerkesztő (ügyfél, fizetési mód) → tétel adatlap (tétel, mennyiség, OK) → Rögzítés.
    ' A rögzített fej azonosítója.
    Public Function UjBizonylat(cMenu As String, cTomb As String, nUgyfel As Integer, nTetel As Integer, nMennyiseg As Decimal) As Integer
        Dim f = Szerkeszto(cMenu, cTomb)
        ElsoTetelsor(f, nUgyfel, nTetel, nMennyiseg)
        Dim nFej As Integer = UI(Function() f.nPt_m_bizonylat_fej_id)
        Rogzites(f)
        Return nFej
    End Function

    ' Az új bizonylat szerkesztőjében az első tételsor: ügyfél, Utalás, tétel adatlap (tétel, mennyiség, OK).
    Public Sub ElsoTetelsor(f As frm_M_UjBizonylatRogzitese, nUgyfel As Integer, nTetel As Integer, nMennyiseg As Decimal)
        Dim ta = TetelAdatlap(f, nUgyfel)
        UI(Sub() ta.Usrcmb_Tetel.SelectedValue = nTetel)
        UI(Sub() ta.nud_Mennyiseg.Value = nMennyiseg)
        Indit(Sub() ta.cmd_Rendben.PerformClick())
        Varj(Function() UI(Function() f.ugrd_Tetelek.DataGridView1.Rows.Count = 1))
    End Sub

    ''' <summary>
    ''' Az új bizonylat szerkesztőjében az ügyfél és az "Utalás" fizetési mód, majd a Felvitel gomb: a
    ''' betöltött tétel adatlap.
    ''' </summary>
    Public Function TetelAdatlap(f As frm_M_UjBizonylatRogzitese, nUgyfel As Integer) As frm_M_UjBizonylatRogzitese_TetelAdatlap
        UI(Sub()
               f.cmb_Ugyfel.SelectedValue = nUgyfel
               f.cmb_FizetesiMod.SelectedIndex = f.cmb_FizetesiMod.FindStringExact("Utalás")
           End Sub)
        Indit(Sub() f.cmd_Felvitel.PerformClick())
        Dim ta = Ablak(Of frm_M_UjBizonylatRogzitese_TetelAdatlap)()
        Varj(Function() UI(Function() Not ta.tmr_Load.Enabled))
        Return ta
    End Function

    ' E-mail küldés a helyi SMTP fogadón át (Fájl / Beállítások / Email).
    Public Sub SmtpBeallitas(nPort As Integer)
        Beallitas(Sub(b)
                      b.set_sql_txt_EmailSmtpSzerver.Text = "127.0.0.1"
                      b.set_sql_nud_EmailSmtpPort.Value = nPort
                      b.set_sql_chk_EmailSmtpSSLTLS.Checked = False
                      b.set_sql_txt_EmailSmtpEmail.Text = "szamlazas@pelda.example"
                  End Sub)
    End Sub

    ' Helyi SMTP fogadóval: az e-mail címes vevő új számlája kijelölve a Bizonylat műveletekben.
    Public Function LevelezettSzamla(nPort As Integer, cUgyfel As String, cEmail As String, ByRef cSorszam As String) As frm_M_BizonylatMuveletek
        SmtpBeallitas(nPort)
        Dim nUgyfel = Ugyfel(cUgyfel)
        SqlErtek("UPDATE pt_t_ugyfel SET [Email]=? WHERE [id]=? RETURNING [id]", cEmail, nUgyfel)
        Dim nFej = UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", nUgyfel, Tetel("Teszt szolgáltatás", 1000D), 1)
        cSorszam = CStr(SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim f = Ablak(Of frm_M_BizonylatMuveletek)()
        RacsSorValaszt(f.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        Return f
    End Function

    ''' <summary>Fájl > Beállítások, a betöltés végéig.</summary>
    Public Function Beallitasok() As frm_F_Beallitasok
        Menu("BeállításokToolStripMenuItem")
        Dim f = Ablak(Of frm_F_Beallitasok)()
        Varj(Function() UI(Function() Not f.pnl_FolyamatbanKeremVarjon.Visible))
        Return f
    End Function

    ''' <summary>
    ''' A beállítások Rendben gombja; az e-számla modul (bemutatóban bekapcsolva) kiszolgálójának
    ''' adatai kötelezők, ezeket megadja, ha üresek.
    ''' </summary>
    Public Sub BeallitasokRendben(f As frm_F_Beallitasok)
        UI(Sub()
               If f.set_sql_txt_Eszamla_KiszolgaloCime.Text = "" Then f.set_sql_txt_Eszamla_KiszolgaloCime.Text = "http://127.0.0.1:1/eszamla"
               If f.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Text = "" Then f.set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Text = "teszt"
           End Sub)
        Indit(Sub() f.cmd_Rendben.PerformClick())
        Varj(Function() UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ''' <summary>
    ''' A cups-pdf által a kezdés óta írt PDF (a nyomtatás felhasználójának, passwd szerinti PDF könyvtárából;
    ''' a HOME ettől eltérhet), amelynek szövegében a várt részlet szerepel (a sorban más nyomtatások is
    ''' lehetnek); a PDF szövege (pdftotext).
    ''' </summary>
    Public Shared Function UjPdfSzoveg(dKezdes As Date, cVart As String) As String
        Dim cHome = IO.File.ReadAllLines("/etc/passwd").Select(Function(s) s.Split(":"c)).Where(Function(a) a(0) = Environment.UserName).Select(Function(a) a(5)).FirstOrDefault()
        Dim aKonyvtar = {IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), IO.Path.Combine(If(cHome, "/root"), "PDF")}.Distinct().ToArray()
        Dim dVege = Now.AddSeconds(60)
        Dim Latott As New Dictionary(Of String, String)
        Do
            For Each cFajl In aKonyvtar.Where(Function(k) IO.Directory.Exists(k)).SelectMany(Function(k) IO.Directory.GetFiles(k, "*.pdf")).Where(Function(f) IO.File.GetLastWriteTime(f) >= dKezdes.AddSeconds(-1) AndAlso Not Latott.ContainsKey(f))
                Threading.Thread.Sleep(500)   ' a cups-pdf még írhatja
                Dim c = PdfSzoveg(cFajl)
                If c.Contains(cVart) Then Return c
                Latott(cFajl) = c
            Next
            Threading.Thread.Sleep(300)
        Loop Until Now > dVege
        Assert.True(False, "Nem készült nyomat (PDF) ezzel a szöveggel: " & cVart)
        Return Nothing
    End Function

    ''' <summary>
    ''' A nyomtatási kép (PrintPreviewDialog) Nyomtatás gombja a felhasználó módján: a CUPS PDF nyomtatóra
    ''' megy; a közben írt, a részletet tartalmazó PDF szövege.
    ''' </summary>
    Public Function NyomtatasPdfbe(cReszlet As String) As String
        Dim dKezdes = Now
        Dim d = Ablak(Of PrintPreviewDialog)()
        Indit(Sub()
                  Dim tb = d.Controls.OfType(Of ToolBar)().First()
                  GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
              End Sub)
        ' A program nyomtatóválasztója (PrintDialog): a PDF nyomtató az alapértelmezett, OK.
        Dim pd As Form = Nothing
        Varj(Function()
                 pd = UI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog) AndAlso x.Text = "Print"))
                 Return pd IsNot Nothing
             End Function)
        Thread.Sleep(300)
        Indit(Sub() pd.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        Dim c = UjPdfSzoveg(dKezdes, cReszlet)
        UI(Sub() If d.Visible Then d.Close())
        Return c
    End Function

    ''' <summary>Egy PDF fájl szövege (pdftotext).</summary>
    Public Shared Function PdfSzoveg(cFajl As String) As String
        Using ps = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & cFajl & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim c = ps.StandardOutput.ReadToEnd()
            ps.WaitForExit()
            Return c
        End Using
    End Function

    ''' <summary>A program bezárása (Fájl > Kilépés, ha nem megy: a UI szál leállítása), a tesztadatbázis törlése.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If UISzal.IsAlive AndAlso cLeallt Is Nothing Then Kilepes()
        Catch
            Try
                UISzalLeallitasa()
            Catch
            End Try
        End Try
        Vegrehajt("postgres", "DROP DATABASE IF EXISTS " & Adatbazis & " WITH (FORCE)")
    End Sub

End Class

<CollectionDefinition("Most")>
Public Class MostGyujtemeny
    Implements ICollectionFixture(Of MostProgram)
End Class
