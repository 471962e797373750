''' <summary>
''' Prints a domestic postal money order form in two passes, front first and then back, on a sheet
''' the user turns over between them. The OK handler builds a cls_printing job for each side, wires
''' the matching page handler to OldaltartalmanakNyomtatasa and prints to the printer and tray held
''' in saved settings. Both page handlers look up the customer row by nPt_t_ugyfel_id, so the caller
''' must set it before OK is pressed. ElosztvaKiir spreads a string one character per box at a fixed
''' spacing.
''' </summary>
Public Class frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany
    ''' <summary>
    ''' Customer id used by both page handlers; if no row matches it, dt.Rows(0) throws while the
    ''' page is printing.
    ''' </summary>
    Public nPt_t_ugyfel_id As Integer = 0

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        Dolgozom(Me, True)
        Dim cPrinter As New cls_printing("CSEKK", True)
        ' The back-side job gets the same centimetre offsets, so both sides share one position
        ' calibration.
        cPrinter.nEltolasX_Cm = -0.3
        cPrinter.nEltolasY_Cm = -0.4
        AddHandler cPrinter.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
        ' Printer name and tray are read from saved settings by control name.
        cPrinter.Nyomtass(CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye")), CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca")))
        Dolgozom(Me)
        ' The back side prints only on Yes, once the user has turned the sheet over.
        If MsgBox("Az első oldal nyomtatásra elküldve. Várja meg amíg kész, majd helyezze vissza hátlappal felfelé a bizonylatot." & vbCrLf & vbCrLf & "Hátoldal nyomtatása indulhat?", vbYesNo + vbQuestion, Me.Text) = vbYes Then
            Dim cPrinter_hatoldal As New cls_printing("CSEKK", True)
            cPrinter_hatoldal.nEltolasX_Cm = -0.3
            cPrinter_hatoldal.nEltolasY_Cm = -0.4
            AddHandler cPrinter_hatoldal.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa_hatoldal
            Dolgozom(Me)
            cPrinter_hatoldal.Nyomtass(CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelye")), CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_FormanyomtatvanyokNyomtatasanakHelyeTalca")))
        End If
        ' The result is OK even when the back side was skipped.
        Me.DialogResult = vbOK
        Me.Close()
    End Sub

    Public Sub OldaltartalmanakNyomtatasa_hatoldal(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim fnt As Font = New Font("Ariel", 8)        'Csak hátoldalra
        Dim fnt1 As Font = New Font("Ariel", 11)        'Csak hátoldalra
        Dim g As Graphics = e.Graphics

        ' Positions are given in centimetres and converted by cls.CmX/CmY.
        g.DrawString(Trim(txt_Kozlemeny.Text), fnt, Brushes.Black, cls.CmX(8), cls.CmY(1))

        'Feladó
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE id=" & nPt_t_ugyfel_id & " LIMIT 1")
        g.DrawString(Trim(dt.Rows(0)("Számlázási név")), fnt, Brushes.Black, cls.CmX(8), cls.CmY(6.4))
        g.DrawString(Trim(dt.Rows(0)("Számlázási település")), fnt, Brushes.Black, cls.CmX(8), cls.CmY(6.8))
        g.DrawString(Trim(dt.Rows(0)("Számlázási cím")), fnt, Brushes.Black, cls.CmX(8), cls.CmY(7.2))
        ' Postcode digits are placed in 0.5 cm steps, one per form box.
        ElosztvaKiir(g, fnt1, Trim(dt.Rows(0)("Számlázási irányítószám")), cls.CmX(8), cls.CmY(7.8), cls.Cm(0.5))
        fnt.Dispose()
        fnt1.Dispose()
    End Sub

    Public Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim fnt1 As Font = New Font("Ariel", 11)
        Dim fnt As Font = New Font("Ariel", 8)

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE id=" & nPt_t_ugyfel_id & " LIMIT 1")

        Dim n_oszlopszam As Integer                       'összeg hanyadik oszlop(elem) legyen?


        ' The amount in words is framed with asterisks at both ends.
        Dim cOsszeg As String = "*" & SzamBetuvel(nud_Osszeg.Value, 30) & "*"
        Dim cNumeric As String = Trim(Str(nud_Osszeg.Value))
        ' Pads the figure to six characters with leading asterisks, e.g. 1500 gives "**1500"; Trim
        ' removes the leading space that Str puts before positive numbers.
        cNumeric = Repeat("*", 6 - Len(cNumeric)) & cNumeric

        Dim g As Graphics = e.Graphics
        'Első oldalon összeg
        ElosztvaKiir(g, fnt1, cNumeric, cls.CmX(0.3), cls.CmY(0.9), cls.Cm(0.5))
        'Hátoldalon összeg
        ElosztvaKiir(g, fnt1, cNumeric, cls.CmX(6.9), cls.CmY(0.9), cls.Cm(0.5))
        'Hátoldalon COP kód2 (a másik kóddal azonos)
        ElosztvaKiir(g, fnt1, cNumeric, cls.CmX(6.9), cls.CmY(3.9), cls.Cm(0.5))



        '----------------------------------------------------------------------------------------------------------------------------
        'Szöveg elemeire bontva elsőoldali kiíráshoz
        Dim cOsszegElsoOldal As String = ""
        Dim cOsszegHatsoOldal As String = ""

        ' Chars go to the first line until a hyphen is met and to the second line after it; each
        ' hyphen stays on the first line. For example, "*egyezer-ötszáz*" gives "*egyezer-" and
        ' "ötszáz*".
        n_oszlopszam = 1
        For ix As Integer = 1 To Len(cOsszeg)

            If Mid(cOsszeg, ix, 1) <> "-" Then
                If n_oszlopszam = 1 Then
                    cOsszegElsoOldal &= Mid(cOsszeg, ix, 1)
                Else
                    cOsszegHatsoOldal &= Mid(cOsszeg, ix, 1)
                End If
            Else
                cOsszegElsoOldal &= "-"
                n_oszlopszam += 1
            End If
        Next

        ' The same two lines are drawn on the main part and again on the stub at 7.1 cm.
        g.DrawString(cOsszegElsoOldal, fnt, Brushes.Black, cls.CmX(0.5), cls.CmY(1.6 + 0.4))
        g.DrawString(cOsszegHatsoOldal, fnt, Brushes.Black, cls.CmX(0.5), cls.CmY(1.6 + 1.0))

        g.DrawString(cOsszegElsoOldal, fnt, Brushes.Black, cls.CmX(7.1), cls.CmY(4.5 + 0.4))
        g.DrawString(cOsszegHatsoOldal, fnt, Brushes.Black, cls.CmX(7.1), cls.CmY(4.5 + 1.0))
        '----------------------------------------------------------------------------------------------------------------------------


        Dim dtCeg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY id DESC limit 1")
        g.DrawString(Trim(dtCeg.Rows(0)("Név")), fnt, Brushes.Black, cls.CmX(0.3), cls.CmY(6.4))
        g.DrawString(Trim(dtCeg.Rows(0)("Székhely helység")), fnt, Brushes.Black, cls.CmX(0.3), cls.CmY(6.4 + 0.5))
        g.DrawString(Trim(dtCeg.Rows(0)("Székhely cím")), fnt, Brushes.Black, cls.CmX(0.3), cls.CmY(6.4 + 1))
        ElosztvaKiir(g, fnt1, Trim(dtCeg.Rows(0)("Székhely irányítószám")), cls.CmX(0.3 + 0.3), cls.CmY(6.4 + 1.6), cls.Cm(0.5))


        'Első oldalon címzett
        dtCeg.Dispose()
        ' The recipient is the customer, with postcode, town and address joined on one line.
        g.DrawString(Trim(dt.Rows(0)("Számlázási név")), fnt, Brushes.Black, cls.CmX(7), cls.CmY(1.8))
        g.DrawString(Trim(dt.Rows(0)("Számlázási irányítószám")) & "-" & Trim(dt.Rows(0)("Számlázási település")) & ", " & Trim(dt.Rows(0)("Számlázási cím")), fnt, Brushes.Black, cls.CmX(7), cls.CmY(1.8 + 0.4))
        fnt.Dispose()
        fnt1.Dispose()
    End Sub

    ''' <summary>
    ''' Draws character n at nX + nBetukoz*(n-1), so "1234" at 0.5 cm pitch lands at 0, 0.5, 1.0 and
    ''' 1.5 cm from nX. An empty string draws nothing.
    ''' </summary>
    Public Sub ElosztvaKiir(ByRef g As Graphics, ByRef fnt As Font, cMit As String, nX As Single, nY As Single, nBetukoz As Single)
        Dim nH As Integer

        cMit = Trim(cMit)

        For nH = 1 To cMit.Length
            g.DrawString(cMit(nH - 1), fnt, Brushes.Black, nX + nBetukoz * (nH - 1), nY)
        Next
    End Sub

    Private Sub frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Closes with Cancel without printing anything.
        Me.DialogResult = vbCancel
        Me.Close()
    End Sub
End Class
