''' <summary>
''' Időszak (tól-ig) választó. SqlBetween adja a lekérdezésekbe illesztett feltételt; a gyorsmenü
''' előre megadott időszakokat állít be. Minden változás után Valtoztatva esemény.
''' </summary>
Public Class usr_DatumTolIg

    Public Event Valtoztatva()

    Private lDatumotIdovelKezelje As Boolean = False
    Private lBeallitasFolyamatban As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Alapértelmezés: az aktuális hónap első napjától a mai napig. A hívók a saját Load-jukban felülírhatják.
        IdoszakBeallitasa(New Date(Today.Year, Today.Month, 1), Today)
    End Sub

    ''' <summary>
    ''' True: a megadott időpontok pontosan számítanak (óra:perc is látszik). False: egész napok,
    ''' a kezdőnap 0:00-tól a befejező nap végéig.
    ''' </summary>
    Public Property DatumotIdovelKezelje As Boolean
        Get
            Return lDatumotIdovelKezelje
        End Get
        Set(value As Boolean)
            lDatumotIdovelKezelje = value
            Dim cFormatum As String = IIf(value, "yyyy.MM.dd HH:mm", "yyyy.MM.dd")
            dtp_UsrTol.CustomFormat = cFormatum
            dtp_UsrIg.CustomFormat = cFormatum
        End Set
    End Property

    ''' <summary>
    ''' A kiválasztott időszak SQL feltétele, pl. "[Kelt] BETWEEN '2024-01-01 00:00:00' AND '2024-01-31 23:59:59' ".
    ''' cTablaNeve megadásakor a mező elé kerül (tábla.[mező]). Kikapcsolt dátumszűrésnél mindig igaz: "1=1 ".
    ''' Szóközre végződik, mert a hívók közvetlenül fűznek utána "AND ..." vagy "ORDER BY ..." részt.
    ''' </summary>
    Public Function SqlBetween(cMezoNeve As String, Optional cTablaNeve As String = "") As String
        If chk_NeLegyenDatumSzures.Checked Then Return "1=1 "
        Dim dTol As Date = dtp_UsrTol.Value
        Dim dIg As Date = dtp_UsrIg.Value
        If Not lDatumotIdovelKezelje Then
            dTol = dTol.Date
            dIg = dIg.Date.AddDays(1).AddTicks(-1)
        End If
        Return IIf(cTablaNeve <> "", cTablaNeve & ".", "") & "[" & cMezoNeve & "] BETWEEN '" & pt.SQL.SqlDatum(dTol, False, True) & "' AND '" & pt.SQL.SqlDatum(dIg, False, True) & "' "
    End Function

    ''' <summary>Beállítja az időszakot (a befejező nap végéig), bekapcsolja a dátumszűrést, és egyszer jelez.</summary>
    Private Sub IdoszakBeallitasa(dTol As Date, dIg As Date)
        lBeallitasFolyamatban = True
        dtp_UsrTol.Value = dTol.Date
        dtp_UsrIg.Value = dIg.Date.AddDays(1).AddSeconds(-1)
        chk_NeLegyenDatumSzures.Checked = False
        lBeallitasFolyamatban = False
        RaiseEvent Valtoztatva()
    End Sub

    Public Sub MaiNapKivalasztasa()
        IdoszakBeallitasa(Today, Today)
    End Sub

    Public Sub UtóbbiEgyHónaposIdőszak()
        IdoszakBeallitasa(Today.AddMonths(-1), Today)
    End Sub

    Public Sub AktualisEvKivalaszt()
        IdoszakBeallitasa(New Date(Today.Year, 1, 1), New Date(Today.Year, 12, 31))
    End Sub

    Private Sub MaiNapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaiNapToolStripMenuItem.Click
        MaiNapKivalasztasa()
    End Sub

    Private Sub UtóbbiEgyHónaposIdőszakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtóbbiEgyHónaposIdőszakToolStripMenuItem.Click
        UtóbbiEgyHónaposIdőszak()
    End Sub

    Private Sub AktuálisÉvToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisÉvToolStripMenuItem.Click
        AktualisEvKivalaszt()
    End Sub

    Private Sub UtóbbiEgyÉvesIdőszakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtóbbiEgyÉvesIdőszakToolStripMenuItem.Click
        IdoszakBeallitasa(Today.AddYears(-1), Today)
    End Sub

    Private Sub NeLegyenDátumszűrésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeLegyenDátumszűrésToolStripMenuItem.Click
        chk_NeLegyenDatumSzures.Checked = True
    End Sub

    Private Sub cmd_Idoszakok_Click(sender As Object, e As EventArgs) Handles cmd_Idoszakok.Click
        ContextMenuStrip1.Show(cmd_Idoszakok, 0, cmd_Idoszakok.Height)
    End Sub

    Private Sub chk_NeLegyenDatumSzures_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NeLegyenDatumSzures.CheckedChanged
        dtp_UsrTol.Enabled = Not chk_NeLegyenDatumSzures.Checked
        dtp_UsrIg.Enabled = Not chk_NeLegyenDatumSzures.Checked
        If Not lBeallitasFolyamatban Then RaiseEvent Valtoztatva()
    End Sub

    Private Sub dtp_UsrTol_ValueChanged(sender As Object, e As EventArgs) Handles dtp_UsrTol.ValueChanged, dtp_UsrIg.ValueChanged
        If Not lBeallitasFolyamatban Then RaiseEvent Valtoztatva()
    End Sub

End Class
