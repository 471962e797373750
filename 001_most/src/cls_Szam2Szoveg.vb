''' <summary>
''' Spells out numbers as Hungarian words: as cardinals, as ordinals when the input string ends in a
''' period, or as decimal fractions when it contains a comma. Szovegge is the public entry; it
''' strips the period or splits at the comma, then calls Betűvel for the absolute integer part and
''' again for the fractional digits. Betűvel walks the digits from the right, prepending unit, tens
''' and hundreds words and a group name from the tables the constructor fills. Both methods write
''' the shared field S, and Betűvel clears it on each call.
''' </summary>
Public Class cls_Szam2Szoveg
    Private Egyesek(9) As String
    Private Tizesek(9) As String
    ''' <summary>
    ''' Group names, where index n names the n-th power of a thousand; index 0 stays Nothing, so the
    ''' lowest group adds no word.
    ''' </summary>
    Private EzerTöbbszörösei(17) As String
    ''' <summary>
    ''' Digit position counted from the right, 0 for units; position Mod 3 selects units, tens or
    ''' hundreds handling.
    ''' </summary>
    Private Helyiérték As Integer
    Private i As Integer
    Private S As String
    ''' <summary>
    ''' Holds the position of the decimal comma, then the count of fractional digits.
    ''' </summary>
    Private X As Integer

    '===========================================================================
    Private Function Betűvel(ByVal Szám) As String
        Dim E As Integer
        ' Set to -1 after a zero units digit, so the following tens digit uses the standalone
        ' tíz/húsz instead of tizen/huszon; it starts at 0.
        Dim B As Integer

        If CDec(Szám) = 0 Then
            Betűvel = "nulla"
            Exit Function
        End If

        S = ""
        Helyiérték = 0
        While Szám > 0
            ' The group name is added only if the group has a nonzero digit: for 1000000, at
            ' position 3 the remaining 1000 ends in "000", so "ezer" is skipped.
            If (Right$(Szám, 3) <> "000") And (Helyiérték Mod 3 = 0) Then
                If Len(S) > 0 Then S = "-" + S
                S = EzerTöbbszörösei(Helyiérték \ 3) + S
            End If

            E = CInt(Right$(Szám, 1))
            ' Example: 21 gives "egy", then "huszon" for "huszonegy"; 20 gives nothing for the
            ' zero, then "húsz" because B is -1.
            Select Case (Helyiérték + 1) Mod 3
                Case 1
                    S = Egyesek(E) + S
                Case 2
                    If B <> 0 Then
                        Select Case E
                            Case 1
                                S = "tíz" + S
                            Case 2
                                S = "húsz" + S
                            Case Else
                                S = Tizesek(E) + S
                        End Select
                    Else
                        S = Tizesek(E) + S
                    End If
                Case 0
                    If E = 0 Then
                        S = Egyesek(E) + S
                    Else
                        S = Egyesek(E) + "száz" + S
                    End If
            End Select
            ' CInt(True) is -1, so B is nonzero exactly when this digit was 0.
            B = CInt(E = 0)
            Helyiérték = Helyiérték + 1
            Szám = Int(Szám / 10)
        End While

        Betűvel = S
    End Function

    '===========================================================================
    Public Function Szovegge(ByVal Szám As String) As String
        If Len(Szám) = 0 Then
            Szovegge = ""
            Exit Function
        End If

        ' A trailing period marks an ordinal; its sign and fraction are dropped before spelling.
        If Right$(Szám, 1) = "." Then
            '-----------------------------------------------------------------
            '  Sorszám kiírása
            '-----------------------------------------------------------------
            Szám = Left$(Szám, Len(Szám) - 1)
            S = Betűvel(Math.Abs(Fix(CDec(Szám))))
            ' The ending of the cardinal picks the suffix: "tíz" becomes "tizedik", "ezer" becomes
            ' "ezredik", and "millió" becomes "milliomodik". Cardinals matching no case, such as
            ' "nulla", stay unchanged.
            Select Case Right$(S, 2)
                Case "en"
                    S += "edik"
                Case "an"
                    S += "adik"
                Case "áz"
                    S += "adik"
                Case "at"
                    S += "odik"
                Case "rd"
                    S += "odik"
                Case "tő"
                    ' Bare "kettő" (5 letters) becomes "második", but "tizenkettő" becomes
                    ' "tizenkettedik".
                    If Len(S) = 5 Then
                        S = "második"
                    Else
                        S = Left$(S, Len(S) - 1) + "edik"
                    End If

                Case "om"
                    ' "három" loses "árom", giving "harmadik".
                    S = Left$(S, Len(S) - 4) + "armadik"

                Case "gy"
                    ' Bare "egy" becomes "első"; longer words drop three letters, so "négy"
                    ' becomes "negyedik" and "tizenegy" becomes "tizenegyedik".
                    If Len(S) = 3 Then
                        S = Left$(S, Len(S) - 3) + "első"
                    Else
                        S = Left$(S, Len(S) - 3) + "egyedik"
                    End If

                Case "öt"
                    S = Left$(S, Len(S) - 2) + "ötödik"
                Case "ét"
                    S = Left$(S, Len(S) - 2) + "etedik"
                Case "lc"
                    S = Left$(S, Len(S) - 2) + "lcadik"
                Case "íz"
                    S = Left$(S, Len(S) - 2) + "izedik"
                Case "sz"
                    ' "húsz" keeps "h", giving "huszadik".
                    S = Left$(S, Len(S) - 3) + "uszadik"
                Case "er"
                    S = Left$(S, Len(S) - 2) + "redik"
                Case "ió"
                    S = Left$(S, Len(S) - 2) + "omodik"
                Case "nc"
                    ' "harminc" takes "-adik" and "kilenc" takes "-edik".
                    If Right$(S, 3) = "inc" Then
                        S = Left$(S, Len(S) - 2) + "ncadik"
                    Else
                        S = Left$(S, Len(S) - 2) + "ncedik"
                    End If
            End Select
        Else
            S = Betűvel(Math.Abs(Fix(CDec(Szám))))
            X = InStr(Szám, ",")
            If X > 0 Then
                ' Trailing fractional zeros are ignored: "2,50" is read as "2,5".
                While Right$(Szám, 1) = "0"
                    Szám = Left$(Szám, Len(Szám) - 1)
                End While

                ' A fraction of only zeros becomes "0": "5,0" reads "öt egész nulla tized".
                If Right$(Szám, 1) = "," Then Szám += "0"
                S += " egész " + Betűvel(CDec(Right$(Szám, Len(Szám) - X)))
                ' Counts fractional digits: for "3,25", 4 minus 2 gives 2, so "század". For
                ' "0,125", 3 gives " ezer", which becomes " ezred".
                X = Len(Szám) - X
                Select Case X
                    Case 1
                        S += " tized"
                    Case 2
                        S += " század"
                    Case Else
                        Select Case X Mod 3
                            Case 0
                                S += " "
                            Case 1
                                S += " tíz"
                            Case 2
                                S += " száz"
                        End Select
                        S += EzerTöbbszörösei(X \ 3)
                        ' Turns the group name into its fraction form: "ezer" gives "ezred",
                        ' "millió" gives "milliomod", "milliárd" gives "milliárdod".
                        Select Case Right$(S, 1)
                            Case "r"
                                S = Left$(S, Len(S) - 3) + "zred"
                            Case "ó"
                                S = Left$(S, Len(S) - 1) + "omod"
                            Case "d"
                                S += "od"
                        End Select
                End Select
            End If
        End If

        ' The string is compared numerically; for ordinals it is the text without the period.
        If Szám < 0 Then S = "mínusz " + S
        If Len(S) > 0 Then S = UCase(Left$(S, 1)) + Right$(S, Len(S) - 1)
        S += "."
        Szovegge = S
    End Function

    '===========================================================================
    Sub New()
        '_Egyesek
        Egyesek(1) = "egy"
        ' Index 0 of each table is left Nothing, which concatenates as an empty string.
        Egyesek(2) = "kettő"
        Egyesek(3) = "három"
        Egyesek(4) = "négy"
        Egyesek(5) = "öt"
        Egyesek(6) = "hat"
        Egyesek(7) = "hét"
        Egyesek(8) = "nyolc"
        Egyesek(9) = "kilenc"

        '_Tizesek
        Tizesek(1) = "tizen"
        ' "tizen" and "huszon" are the forms used before a units word.
        Tizesek(2) = "huszon"
        Tizesek(3) = "harminc"
        Tizesek(4) = "negyven"
        Tizesek(5) = "ötven"
        Tizesek(6) = "hatvan"
        Tizesek(7) = "hetven"
        Tizesek(8) = "nyolcvan"
        Tizesek(9) = "kilencven"

        '_Ezertöbbszörösei
        EzerTöbbszörösei(1) = "ezer"
        EzerTöbbszörösei(2) = "millió"
        EzerTöbbszörösei(3) = "milliárd"
        EzerTöbbszörösei(4) = "billió"
        EzerTöbbszörösei(5) = "billiárd"
        EzerTöbbszörösei(6) = "trillió"
        EzerTöbbszörösei(7) = "trilliárd"
        EzerTöbbszörösei(8) = "kvadrillió"
        EzerTöbbszörösei(9) = "kvadrilliárd"
        EzerTöbbszörösei(10) = "kvintillió"
        EzerTöbbszörösei(11) = "kvintilliárd"
        EzerTöbbszörösei(12) = "szexillió"
        EzerTöbbszörösei(13) = "szexilliárd"
        EzerTöbbszörösei(14) = "szeptillió"
        EzerTöbbszörösei(15) = "szeptilliárd"
        EzerTöbbszörösei(16) = "oktillió"
        EzerTöbbszörösei(17) = "oktilliárd"
    End Sub
End Class
