''' <summary>
''' Drives a receipt printer by sending raw strings, escape sequences and text, through a
''' RawPrinterHelper that the constructor opens. Every print call goes through Nyomtat with the
''' stored printer name, so the header, rule and footer methods only build strings. The constructor
''' resets the printer right after opening it, callers then add content, and Lablec or Vege finishes
''' the receipt by ending in ClosePrint. TesztOldalNyomtatasa runs a whole open-to-close sequence on
''' its own.
''' </summary>
Public Class cls_PosNyomtato
    Private cPosNyomtatoNeve As String
    Private pHlp As RawPrinterHelper

    Public Const cESC_Vag = ChrW(&H1B) & "i"
    Public Const cESC_PapirKidobas As String = ChrW(&H47) & ChrW(&H53) & ChrW(&H65) & ChrW(&H0) & ChrW(&H5)
    Public Const cESC_BalraIgazit As String = ChrW(&H1B) & ChrW(&H1D) & "a0"
    Public Const cESC_KozepreIgazit As String = ChrW(&H1B) & ChrW(&H1D) & "a1"
    Public Const cESC_JobbraIgazit As String = ChrW(&H1B) & ChrW(&H1D) & "a2"
    Public Const cESC_SzeleskarakterekBe As String = ChrW(&H1B) & "W1"
    Public Const cESC_SzeleskarakterekKi As String = ChrW(&H1B) & "W0"
    Public Const cESC_KicsiKarakterBe As String = ChrW(&H1B) & "MS"
    Public Const cESC_KicsiKarakterKi As String = ChrW(&H1B) & "M0"
    Public Const cESC_KiemeltBe As String = ChrW(&H1B) & ChrW(&H45)
    Public Const cESC_KiemeltKi As String = ChrW(&H1B) & ChrW(&H46)

    Sub New(cPosNyomtatoNeve_ As String)
        ' An empty name only produces the HibaUz message; unless that call stops execution,
        ' OpenPrint below decides whether Err.Raise with number 1 ends construction.
        If cPosNyomtatoNeve_ = "" Then
            HibaUz("Nyomtatás és/vagy előnezet kérése nem lehetséges met a POS nyomtató a Fájl / Beállítások menüben nincs beállítva!", Nothing, True, False, False, "")
        End If
        cPosNyomtatoNeve = cPosNyomtatoNeve_
        pHlp = New RawPrinterHelper
        If Not pHlp.OpenPrint(cPosNyomtatoNeve) Then
            Err.Raise(1, , "Nyomtató nyitása nem sikerült: " & cPosNyomtatoNeve)
        End If
        NyomtatotAlapba()
    End Sub

    Public Sub Nyomtat(cSzoveg As String)
        pHlp.SendStringToPrinter(cPosNyomtatoNeve, cSzoveg)
    End Sub


    ''' <summary>
    ''' Sends two sequences, one after the other, so that content starts from a known printer state;
    ''' the constructor calls this right after opening.
    ''' </summary>
    Public Sub NyomtatotAlapba()
        Nyomtat(ChrW(&H1B) & "@")
        Nyomtat(ChrW(&H1B) & ChrW(&H1D) & "t!")
    End Sub
    Public Sub Lablec()
        Nyomtat(ChrW(&H1B) & ChrW(&H1D) & "a0(C)ZaldaVik MOST " & Verzio3)
        Vege()
    End Sub
    ''' <summary>
    ''' Centres the company name, then postcode, town and street on one line, then an optional tax
    ''' number, a blank line and a rule. Nothing here resets alignment, so centring stays in effect
    ''' for whatever is printed next.
    ''' </summary>
    Public Sub FejlecNyomtatas(Optional lAdoszamNyomtatas As Boolean = False)
        Nyomtat(cESC_KozepreIgazit)
        Nyomtat(CegAlapAdatok.cNev & vbNewLine)
        Nyomtat(CegAlapAdatok.cSzekhelyIranyitoszam & " ")
        Nyomtat(CegAlapAdatok.cSzekhelyHelyseg & ", ")
        Nyomtat(CegAlapAdatok.cSzekhelyCim & " " & vbNewLine)
        If lAdoszamNyomtatas Then
            Nyomtat(CegAlapAdatok.cAdoszam & " " & vbNewLine)
        End If
        Nyomtat(vbNewLine)
        VonalNyomtat()
    End Sub
    Public Sub VonalNyomtat()
        ' 48 dashes match the 48 digits of Vonalzo and the 48-character date line of the test
        ' page.
        Nyomtat(Repeat("-", 48) & vbNewLine)
    End Sub

    Public Function TesztOldalNyomtatasa()
        ' Any failure jumps to L0, which reports it and closes the printer; that path has no
        ' Return, so the untyped function gives Nothing instead of True.
        On Error GoTo L0
        FejlecNyomtatas()
        ' Same bytes as cESC_KozepreIgazit, cESC_SzeleskarakterekBe and cESC_SzeleskarakterekKi
        ' around the title.
        Nyomtat(ChrW(&H1B) & ChrW(&H1D) & "a1" & ChrW(&H1B) & "W1TESZT OLDAL" & ChrW(&H1B) & "W0" & vbNewLine)
        Nyomtat(vbNewLine)
        ' Same bytes as cESC_KozepreIgazit, cESC_KiemeltBe and cESC_KiemeltKi.
        Nyomtat(ChrW(&H1B) & ChrW(&H1D) & "a1" & ChrW(&H1B) & "Eárvíztűrőtükörfúrógép" & ChrW(&H1B) & "F" & vbNewLine)
        Nyomtat(vbNewLine)
        ' A 10-character date, 33 spaces and a 5-character time make 48 characters, so the time
        ' lands in the last columns of the line.
        Nyomtat(cESC_BalraIgazit & Format(Now, "yyyy.MM.dd") & Space(33) & Format(Now, "HH:mm") & vbNewLine)
        VonalNyomtat()
        Nyomtat(ChrW(&H1B) & ChrW(&H1D) & "a0(C)ZaldaVik MOST " & Verzio3)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        ' Unlike Vege, the test page sends only the cut sequence, not cESC_PapirKidobas, before
        ' closing.
        Nyomtat(cESC_Vag)
        pHlp.ClosePrint()
        MsgBox(x("Tesztoldal nyomtatása kész, ellenőrizze a nyomtatót."), MsgBoxStyle.Information, Nothing)
        Return True
L0:
        HibaUz("A tesztoldal nyomtatása nem sikerült.", Err.GetException, False, True, False, "")
        pHlp.ClosePrint()
    End Function

    ''' <summary>
    ''' Six line feeds, then the cut and eject sequences, then ClosePrint; Lablec calls this, so the
    ''' footer is the last output of a receipt.
    ''' </summary>
    Public Sub Vege()
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(vbNewLine)
        Nyomtat(cESC_Vag)
        Nyomtat(cESC_PapirKidobas)
        pHlp.ClosePrint()
    End Sub
    Public Sub Vonalzo()
        ' Prints a 48-digit ruler with no line break, for checking how many columns fit on one
        ' line.
        Nyomtat("123456789012345678901234567890123456789012345678")
    End Sub
End Class
