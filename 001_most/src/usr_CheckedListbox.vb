''' <summary>
''' Több sor kiválasztása egy listából: a felirat mellett a kiválasztás állapota látszik, a hivatkozás a
''' frm_x_CheckedListbox ablakot nyitja. A lekérdezés első oszlopa a szöveg, a második az azonosító.
''' </summary>
Public Class usr_CheckedListbox

    Public Event Valtoztatva()

    ''' <summary>A bejelölt sorok azonosítói; Nothing, ha egy sincs bejelölve.</summary>
    Public aBejeloltSorokId() As Integer = Nothing

    Private lKotelezo As Boolean = True
    Private cCim As String = ""
    Private cInfo As String = ""
    Private cSql As String = ""
    Private nSorokSzama As Integer = 0

    Public Property Szoveg As String
        Get
            Return lbl_Szoveg.Text
        End Get
        Set(value As String)
            lbl_Szoveg.Text = value
        End Set
    End Property

    ''' <summary>Kötelező: legalább egy sort be kell jelölni a választó ablakban.</summary>
    Public Property Kotelezo As Boolean
        Get
            Return lKotelezo
        End Get
        Set(value As Boolean)
            lKotelezo = value
        End Set
    End Property

    ''' <summary>True, ha a lista minden sora be van jelölve.</summary>
    Public ReadOnly Property OsszesBejelolve As Boolean
        Get
            If IsNothing(aBejeloltSorokId) Then Return nSorokSzama = 0
            Return UBound(aBejeloltSorokId) + 1 >= nSorokSzama
        End Get
    End Property

    ''' <summary>cCim_: a választó ablak címe, cInfo_: tájékoztató szöveg, lMindBejelolve: kezdetben minden sor bejelölve.</summary>
    Public Sub Ini(cCim_ As String, cInfo_ As String, cSql_ As String, Optional lMindBejelolve As Boolean = False)
        cCim = cCim_
        cInfo = cInfo_
        cSql = cSql_
        Dim dt As DataTable = pt.SQL.Sql2DataTable(cSql, False, Nothing)
        nSorokSzama = dt.Rows.Count
        If lMindBejelolve Then
            aBejeloltSorokId = Nothing
            If nSorokSzama > 0 Then
                ReDim aBejeloltSorokId(nSorokSzama - 1)
                For i As Integer = 0 To nSorokSzama - 1
                    aBejeloltSorokId(i) = CInt(pt.Sval(dt.Rows(i)(1)))
                Next
            End If
        End If
        dt.Dispose()
        AllapotKiirasa()
    End Sub

    ''' <summary>Megnyitja a választó ablakot; OK esetén átveszi a bejelöléseket.</summary>
    Public Function Kinyit() As DialogResult
        Dim f As New frm_x_CheckedListbox
        f.Text = cCim
        f.lbl_Info.Text = cInfo
        f.cSql = cSql
        f.lKotelezo = lKotelezo
        f.aBejeloltSorokId = aBejeloltSorokId
        pt.Dolgozom(pt.frm_Main_ref, True)
        Dim eredmeny As DialogResult = pt.ShowForm(f, f.ToolTip1, IIf(IsNothing(ParentForm), pt.frm_Main_ref, ParentForm), Nothing, True, True)
        If eredmeny = DialogResult.OK Then
            aBejeloltSorokId = f.aBejeloltSorokId
            AllapotKiirasa()
        End If
        Return eredmeny
    End Function

    Private Sub AllapotKiirasa()
        Dim nBejelolt As Integer = If(IsNothing(aBejeloltSorokId), 0, UBound(aBejeloltSorokId) + 1)
        If nSorokSzama > 0 And nBejelolt >= nSorokSzama Then
            lnk_Kivalasztas.Text = pt_dic.x("Összes") & " (" & nSorokSzama & ")"
        Else
            lnk_Kivalasztas.Text = nBejelolt & " / " & nSorokSzama & " " & pt_dic.x("kiválasztva")
        End If
    End Sub

    Private Sub lnk_Kivalasztas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Kivalasztas.LinkClicked
        If Kinyit() = DialogResult.OK Then RaiseEvent Valtoztatva()
    End Sub

End Class
