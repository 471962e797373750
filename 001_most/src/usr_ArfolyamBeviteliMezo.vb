''' <summary>
''' Árfolyam megadása egy pénznemről a célpénznemre (üres célpénznem: a könyvvezetés pénzneme).
''' Ini az adatbázisban tárolt napi árfolyammal tölti; a "..." gomb az árfolyam lekérdező ablakot nyitja.
''' </summary>
Public Class usr_ArfolyamBeviteliMezo

    Private cPenznem As String = ""
    Private cCelPenznem As String = ""
    Private dArfolyamDatuma As Date = Now

    ''' <summary>Ennyi célpénznem egy egység pénznemért (összeg * Oda = összeg célpénznemben).</summary>
    Public Property KonyvvezetesiArfolyamOda As Double
        Get
            Return nud_Arfolyam.Value
        End Get
        Set(value As Double)
            nud_Arfolyam.Value = Math.Min(Math.Max(CDec(Math.Round(value, nud_Arfolyam.DecimalPlaces)), nud_Arfolyam.Minimum), nud_Arfolyam.Maximum)
        End Set
    End Property

    ''' <summary>A fordított irányú árfolyam (1/Oda); 0, ha nincs árfolyam megadva.</summary>
    Public Property KonyvvezetesiArfolyamVissza As Double
        Get
            If nud_Arfolyam.Value = 0 Then Return 0
            Return 1 / nud_Arfolyam.Value
        End Get
        Set(value As Double)
            KonyvvezetesiArfolyamOda = IIf(value = 0, 0, 1 / value)
        End Set
    End Property

    Public Sub Ini(cPenznem_ As String, dDatum As Date, cCelPenznem_ As String)
        ErrorProvider1.Clear()
        If IsNothing(pt.drPt_t_cegadatok) Then pt.drPt_t_cegadatok_ini()
        cPenznem = UCase(pt.SLeft(pt.Strim(cPenznem_), 3))
        cCelPenznem = UCase(pt.SLeft(pt.Strim(cCelPenznem_), 3))
        If cCelPenznem = "" Then cCelPenznem = UCase(pt.Strim(pt.drPt_t_cegadatok("Könyvvezetés pénznem")))
        dArfolyamDatuma = dDatum
        lbl_Arfolyam.Text = cPenznem & "/" & cCelPenznem & " " & pt_dic.x("árfolyam") & ":"

        ' Azonos pénznemek között nincs mit megadni.
        Dim lKellArfolyam As Boolean = cPenznem <> "" And cPenznem <> cCelPenznem
        nud_Arfolyam.Enabled = lKellArfolyam
        cmd_Lekerdezes.Enabled = lKellArfolyam
        If lKellArfolyam Then
            KonyvvezetesiArfolyamOda = pt.ArfolyamAdatbazisbol(cPenznem, dArfolyamDatuma, cCelPenznem)
        Else
            KonyvvezetesiArfolyamOda = 1
        End If
    End Sub

    ''' <summary>False és hibajelzés, ha az árfolyam nincs megadva (nulla).</summary>
    Public Function ArfolyamBeallitva() As Boolean
        ErrorProvider1.Clear()
        If nud_Arfolyam.Value > 0 Then Return True
        pt.SetError(nud_Arfolyam, ErrorProvider1, pt_dic.x("Nincs megadva árfolyam.") & " " & cPenznem & "/" & cCelPenznem)
        Return False
    End Function

    Public ReadOnly Property NincsMegadvaArfolyam As Boolean
        Get
            Return Not ArfolyamBeallitva()
        End Get
    End Property

    Private Sub cmd_Lekerdezes_Click(sender As Object, e As EventArgs) Handles cmd_Lekerdezes.Click
        Dim dDatum As Date = dArfolyamDatuma
        ' -1: a lekérdező ablakot bezárták.
        Dim nArfolyam As Double = pt.ArfolyamLekerdezese(cPenznem, dDatum, False, , cCelPenznem)
        If nArfolyam >= 0 Then
            KonyvvezetesiArfolyamOda = nArfolyam
            ErrorProvider1.Clear()
        End If
    End Sub

End Class
