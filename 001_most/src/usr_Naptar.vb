''' <summary>
''' Havi naptár napok kijelöléséhez: a napra kattintás ki/bejelöli, a hónapok között lapozni lehet, a
''' kijelölés a hónapváltáskor megmarad. CsakMunkanapoValaszthatoak esetén szombat és vasárnap nem jelölhető.
''' </summary>
Public Class usr_Naptar

    ''' <summary>
    ''' Raised only after a click toggles a day. Clearing weekend days through
    ''' CsakMunkanapoValaszthatoak and changing month do not raise it.
    ''' </summary>
    Public Event KivalasztottNapokSzamaValtozott()

    Private cKijeloltNapSzine As Color = Color.LightGreen
    Private lCsakMunkanapok As Boolean = False
    ''' <summary>
    ''' Always the first day of the shown month, so AddMonths on it never has to clamp a day number.
    ''' </summary>
    Private dHonap As Date = New Date(Today.Year, Today.Month, 1)
    ''' <summary>
    ''' Holds dates with zero time, so Contains matches the label tags. It is never cleared on month
    ''' change, which keeps selections across months.
    ''' </summary>
    Private lstKivalasztottNapok As New List(Of Date)
    ''' <summary>
    ''' 42 labels give 6 rows of 7 days, enough for any month laid out in Monday-started weeks.
    ''' </summary>
    Private aNapok(41) As Label
    Private aNapnevek(6) As Label

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' A napnevek sora és a 6 hét x 7 nap címkéi; a pozíciójukat az Elrendezes adja.
        Dim aNev() As String = {"H", "K", "Sze", "Cs", "P", "Szo", "V"}
        For i As Integer = 0 To 6
            aNapnevek(i) = New Label
            aNapnevek(i).Text = aNev(i)
            aNapnevek(i).TextAlign = ContentAlignment.MiddleCenter
            pnl_Napok.Controls.Add(aNapnevek(i))
        Next
        For i As Integer = 0 To 41
            aNapok(i) = New Label
            aNapok(i).TextAlign = ContentAlignment.MiddleCenter
            aNapok(i).BorderStyle = BorderStyle.FixedSingle
            AddHandler aNapok(i).Click, AddressOf Nap_Click
            pnl_Napok.Controls.Add(aNapok(i))
        Next
        HonapMegjelenitese()
    End Sub

    Public Property CsakMunkanapoValaszthatoak As Boolean
        Get
            Return lCsakMunkanapok
        End Get
        Set(value As Boolean)
            lCsakMunkanapok = value
            ' Turning the option on removes weekend days that are already selected, without
            ' raising the count event.
            If value Then lstKivalasztottNapok.RemoveAll(Function(d) Not Munkanap(d))
            HonapMegjelenitese()
        End Set
    End Property

    Public Function KivalasztottNapokSzama() As Integer
        Return lstKivalasztottNapok.Count
    End Function

    ''' <summary>A kijelölt napok időrendben.</summary>
    Public Function KivalasztottNapok() As Date()
        ' Returns a sorted copy. The list itself stays in click order.
        Return lstKivalasztottNapok.OrderBy(Function(d) d).ToArray()
    End Function

    Private Function Munkanap(d As Date) As Boolean
        Return d.DayOfWeek <> DayOfWeek.Saturday And d.DayOfWeek <> DayOfWeek.Sunday
    End Function

    Private Sub HonapMegjelenitese()
        lbl_Honap.Text = Format(dHonap, "yyyy. MMMM")
        ' A hét hétfővel kezdődik.
        Dim dElso As Date = dHonap.AddDays(-((CInt(dHonap.DayOfWeek) + 6) Mod 7))
        For i As Integer = 0 To 41
            Dim d As Date = dElso.AddDays(i)
            With aNapok(i)
                .Tag = d
                .Text = d.Day
                ' Days of the neighbouring months keep their date tag but are hidden.
                .Visible = d.Month = dHonap.Month
                .Enabled = Not lCsakMunkanapok Or Munkanap(d)
                .BackColor = IIf(lstKivalasztottNapok.Contains(d), cKijeloltNapSzine, pt.cIntputMezoHatterszine)
            End With
        Next
        Elrendezes()
    End Sub

    Private Sub Elrendezes()
        ' The height is divided by 7 because the day-name row sits above the 6 week rows. A
        ' 350x280 panel gives 50x40 cells and 48x38 labels.
        Dim nSzel As Integer = pnl_Napok.ClientSize.Width \ 7
        Dim nMag As Integer = pnl_Napok.ClientSize.Height \ 7
        For i As Integer = 0 To 6
            aNapnevek(i).SetBounds(i * nSzel, 0, nSzel - 2, nMag - 2)
        Next
        For i As Integer = 0 To 41
            ' Rows start at 1 below the names. For example, i = 8 lands in column 1, row 2.
            aNapok(i).SetBounds((i Mod 7) * nSzel, (i \ 7 + 1) * nMag, nSzel - 2, nMag - 2)
        Next
    End Sub

    Private Sub Nap_Click(sender As Object, e As EventArgs)
        Dim d As Date = CType(sender, Label).Tag
        If lstKivalasztottNapok.Contains(d) Then
            lstKivalasztottNapok.Remove(d)
        Else
            lstKivalasztottNapok.Add(d)
        End If
        ' Only the clicked label is recoloured, with no full redraw.
        CType(sender, Label).BackColor = IIf(lstKivalasztottNapok.Contains(d), cKijeloltNapSzine, pt.cIntputMezoHatterszine)
        RaiseEvent KivalasztottNapokSzamaValtozott()
    End Sub

    Private Sub cmd_Elozo_Click(sender As Object, e As EventArgs) Handles cmd_Elozo.Click
        dHonap = dHonap.AddMonths(-1)
        HonapMegjelenitese()
    End Sub

    Private Sub cmd_Kovetkezo_Click(sender As Object, e As EventArgs) Handles cmd_Kovetkezo.Click
        dHonap = dHonap.AddMonths(1)
        HonapMegjelenitese()
    End Sub

    Private Sub pnl_Napok_Resize(sender As Object, e As EventArgs) Handles pnl_Napok.Resize
        ' Az InitializeComponent is átméretezi a panelt, amikor a napok címkéi még nem készültek el.
        If IsNothing(aNapok(41)) Then Exit Sub
        Elrendezes()
    End Sub

End Class
