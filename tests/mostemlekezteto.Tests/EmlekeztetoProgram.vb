Imports System.Configuration
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Devart.Data.PostgreSql
Imports most_emlekezteto

''' <summary>
''' The reminder program as the tests use it: two company databases on the local PostgreSQL server
''' (user postgres; password from the MOST_POSTGRESQLLOCALHOST_PASSWORD environment variable, else
''' the program's own configured one), listed in most_cegek.txt, each with its user id in the
''' registry, and the program started once on its own UI thread, as most_emlekezteto.exe starts.
''' </summary>
Public Class EmlekeztetoProgram
    Implements IDisposable

    Public Const Alfa As String = "most_emlek_teszt_alfa"
    Public Const Beta As String = "most_emlek_teszt_beta"
    Public Const AlfaFelhasznalo As Integer = 1
    Public Const BetaFelhasznalo As Integer = 5

    Public Foablak As frm_LoadEmlekezteto
    Public ReadOnly Hibak As New List(Of Exception)
    Public ReadOnly Jelszo As String
    Private ReadOnly cCegekFajl As String = Path.Combine(Application.StartupPath, "most_cegek.txt")

    Public Sub New()
        Jelszo = Environment.GetEnvironmentVariable("MOST_POSTGRESQLLOCALHOST_PASSWORD")
        If Jelszo Is Nothing Then
            Jelszo = ConfigurationManager.OpenExeConfiguration(GetType(frm_LoadEmlekezteto).Assembly.Location).AppSettings.Settings("PostgreSqlLocalhost.Password").Value
            Environment.SetEnvironmentVariable("MOST_POSTGRESQLLOCALHOST_PASSWORD", Jelszo)
        End If
        For Each cDb In {Alfa, Beta}
            Vegrehajt("postgres", "DROP DATABASE IF EXISTS " & cDb & " WITH (FORCE)")
            Vegrehajt("postgres", "CREATE DATABASE " & cDb)
            Vegrehajt(cDb, "CREATE TABLE pt_t_cegadatok (""Név"" VARCHAR(255), ""id"" SERIAL PRIMARY KEY)")
            Vegrehajt(cDb, "INSERT INTO pt_t_cegadatok (""Név"") VALUES (?)", If(cDb = Alfa, "Alfa Kft", "Béta Bt"))
            Vegrehajt(cDb, "CREATE TABLE pt_emlekezteto (""id"" SERIAL PRIMARY KEY, ""Címzett pt_t_felhasznalo_id"" INTEGER, ""Egyéb hivatkozási szám"" VARCHAR(255) DEFAULT '', ""Figyelmeztetés időpontja"" TIMESTAMP, ""Figyelmeztetés szövege"" TEXT, ""pt_most_modulok_ID"" INTEGER)")
        Next
        CegekFajl(Alfa, Beta)
        pt_emlekezteto.RegWrite(BekapcsolvaKulcs(Alfa), AlfaFelhasznalo)
        pt_emlekezteto.RegWrite(BekapcsolvaKulcs(Beta), BetaFelhasznalo)
        pt_emlekezteto.RegWrite("chk_EmlekeztetoBuborekHelyettAzonnalForm", "0")
        Alaphelyzet()

        ' Program start: the main form on its own thread, with a message loop, as My.Application runs it.
        Dim szal As New Thread(
            Sub()
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                AddHandler Application.ThreadException,
                    Sub(s, e)
                        SyncLock Hibak
                            Hibak.Add(e.Exception)
                        End SyncLock
                    End Sub
                Foablak = most_emlekezteto.My.MyProject.Forms.frm_LoadEmlekezteto
                Application.Run(Foablak)
            End Sub)
        szal.SetApartmentState(ApartmentState.STA)
        szal.IsBackground = True
        szal.Start()
        Varj(Function() Foablak IsNot Nothing AndAlso Foablak.IsHandleCreated)
        ' The load timer hides the form once the first check has run.
        Varj(Function() UI(Function() Not Foablak.Visible AndAlso Not Foablak.tmr_Load.Enabled))
    End Sub

    Public Shared Function BekapcsolvaKulcs(cDb As String) As String
        Return "Emlekezteto_bekapcsolva_" & Environ("COMPUTERNAME") & "_localhost_" & cDb
    End Function

    Public Sub CegekFajl(ParamArray aDb() As String)
        File.WriteAllLines(cCegekFajl, aDb.Select(Function(d) "Cég " & d & ",localhost," & d))
    End Sub

    ''' <summary>The reminders every test starts from (times relative to now).</summary>
    Public Sub Alaphelyzet()
        For Each cDb In {Alfa, Beta}
            Vegrehajt(cDb, "TRUNCATE pt_emlekezteto RESTART IDENTITY")
        Next
        Emlekezteto(Alfa, AlfaFelhasznalo, Now.AddDays(-1), "Alfa: számla lejárt")
        Emlekezteto(Alfa, AlfaFelhasznalo, Now.AddHours(-2), "Alfa: ajánlat visszahívás")
        Emlekezteto(Alfa, AlfaFelhasznalo, Now.AddDays(2), "Alfa: jövő heti tárgyalás")
        Emlekezteto(Alfa, 2, Now.AddHours(-1), "Alfa: másik felhasználóé")
        Emlekezteto(Beta, BetaFelhasznalo, Now.AddDays(-3), "Béta: bevallás határidő")
        Emlekezteto(Beta, BetaFelhasznalo, Now.AddHours(1), "Béta: szállítás", "SZ-2024/12")
    End Sub

    Public Sub Emlekezteto(cDb As String, nFelhasznalo As Integer, dMikor As Date, cSzoveg As String, Optional cHivatkozas As String = "")
        Vegrehajt(cDb, "INSERT INTO pt_emlekezteto (""Címzett pt_t_felhasznalo_id"", ""Figyelmeztetés időpontja"", ""Figyelmeztetés szövege"", ""Egyéb hivatkozási szám"") VALUES (?, ?, ?, ?)",
                  nFelhasznalo, dMikor, cSzoveg, cHivatkozas)
    End Sub

    Private Function Kapcsolat(cDb As String) As PgSqlConnection
        Dim b As New PgSqlConnectionStringBuilder With {.Host = "localhost", .Database = cDb, .UserId = "postgres", .Password = Jelszo, .Pooling = False}
        Return New PgSqlConnection(b.ConnectionString)
    End Function

    Public Sub Vegrehajt(cDb As String, cSql As String, ParamArray aErtekek() As Object)
        Using c = Kapcsolat(cDb), cmd As New PgSqlCommand(cSql, c)
            For i = 0 To aErtekek.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, aErtekek(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Lekerdez(cDb As String, cSql As String) As DataTable
        Dim dt As New DataTable
        Using c = Kapcsolat(cDb)
            Call New PgSqlDataAdapter(New PgSqlCommand(cSql, c)).Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>The program's data are read again at the next minute check (as at a new start).</summary>
    Public Sub Ujraolvasas()
        UI(Sub()
               pt_emlekezteto.aAdatbazisok = Nothing
               pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
           End Sub)
        PercenkentiEllenorzes()
    End Sub

    ''' <summary>What the main form's minute timer does.</summary>
    Public Sub PercenkentiEllenorzes()
        UI(Sub() GetType(frm_LoadEmlekezteto).GetMethod("tmr_WaitPercenkent_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Foablak, {Foablak, EventArgs.Empty}))
    End Sub

    Public Sub UI(a As Action)
        Foablak.Invoke(a)
    End Sub

    Public Function UI(Of T)(f As Func(Of T)) As T
        Return CType(Foablak.Invoke(f), T)
    End Function

    ''' <summary>
    ''' Starts a user action that opens a modal window, without waiting for it to end. What it throws
    ''' is kept in Hibak, as the program's unhandled errors are.
    ''' </summary>
    Public Sub Indit(a As Action)
        Foablak.BeginInvoke(New Action(
            Sub()
                Try
                    a()
                Catch ex As Exception
                    SyncLock Hibak
                        Hibak.Add(ex)
                    End SyncLock
                End Try
            End Sub))
    End Sub

    Public Sub Varj(f As Func(Of Boolean), Optional nMasodperc As Integer = 30)
        Dim dVege As Date = Now.AddSeconds(nMasodperc)
        While Not f()
            If Now > dVege Then Throw New TimeoutException("A várt állapot nem állt be.")
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The open window of the given type, once it is shown and loaded.</summary>
    Public Function Ablak(Of T As Form)() As T
        Dim f As T = Nothing
        Varj(Function()
                 f = UI(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible))
                 Return f IsNot Nothing
             End Function)
        Thread.Sleep(300)
        Return f
    End Function

    ''' <summary>A click on a link label, as the user makes it.</summary>
    Public Shared Sub Kattint(lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    Public Shared Function IkonBajtjai(ic As Icon) As Byte()
        Using ms As New MemoryStream
            ic.Save(ms)
            Return ms.ToArray()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            UI(Sub() Application.ExitThread())
        Catch
        End Try
        File.Delete(cCegekFajl)
        For Each cDb In {Alfa, Beta}
            Vegrehajt("postgres", "DROP DATABASE IF EXISTS " & cDb & " WITH (FORCE)")
        Next
    End Sub

End Class

<CollectionDefinition("Emlekezteto")>
Public Class EmlekeztetoGyujtemeny
    Implements ICollectionFixture(Of EmlekeztetoProgram)
End Class
