''' <summary>
''' Fills pt_t_telepules with a fixed list of postcode and settlement pairs in one multi-row
''' parameterised INSERT, with the country given as a literal.
''' </summary>
Module vb_t_telepules_feltoltese

    ''' <summary>
    ''' Az új adatbázis pt_t_telepules táblájának alaplistája: Budapest kerületei és a nagyobb magyar
    ''' települések fő irányítószámukkal. A többi település az ügyfelek címeiből kerül be (pt.TelepulesTorzsAktualizalUgyfelAlapjan).
    ''' </summary>
    Public Sub Feltoltes()
        ' Each entry is "NNNN Name": a four-digit postcode, a space, then the name; splitting on
        ' ";" gives one string per row.
        Dim aTelepulesek() As String = Split(
            "1011 Budapest;1021 Budapest;1031 Budapest;1041 Budapest;1051 Budapest;1061 Budapest;1071 Budapest;1081 Budapest;" &
            "1091 Budapest;1101 Budapest;1111 Budapest;1121 Budapest;1131 Budapest;1141 Budapest;1151 Budapest;1161 Budapest;" &
            "1171 Budapest;1181 Budapest;1191 Budapest;1201 Budapest;1211 Budapest;1221 Budapest;1239 Budapest;" &
            "2000 Szentendre;2030 Érd;2040 Budaörs;2100 Gödöllő;2400 Dunaújváros;2500 Esztergom;2600 Vác;2700 Cegléd;" &
            "2800 Tatabánya;2890 Tata;2900 Komárom;3000 Hatvan;3100 Salgótarján;3200 Gyöngyös;3300 Eger;3525 Miskolc;" &
            "3600 Ózd;3700 Kazincbarcika;4024 Debrecen;4400 Nyíregyháza;5000 Szolnok;5100 Jászberény;5300 Karcag;" &
            "5600 Békéscsaba;5700 Gyula;5900 Orosháza;6000 Kecskemét;6100 Kiskunfélegyháza;6500 Baja;6600 Szentes;" &
            "6720 Szeged;6800 Hódmezővásárhely;6900 Makó;7030 Paks;7100 Szekszárd;7400 Kaposvár;7621 Pécs;7700 Mohács;" &
            "8000 Székesfehérvár;8200 Veszprém;8360 Keszthely;8400 Ajka;8500 Pápa;8600 Siófok;8800 Nagykanizsa;" &
            "8900 Zalaegerszeg;9021 Győr;9200 Mosonmagyaróvár;9400 Sopron;9700 Szombathely", ";")
        Dim cErtekek As String = ""
        Dim aErtekek As New List(Of Object)
        For Each c As String In aTelepulesek
            ' One tuple per entry, comma-separated. For example, three entries give
            ' "(?,?,'Magyarország'),(?,?,'Magyarország'),(?,?,'Magyarország')" with six values.
            cErtekek &= IIf(cErtekek = "", "", ",") & "(?,?,'Magyarország')"
            ' Mid(c, 6) starts after the code and the space, so "2030 Érd" gives "Érd"; the values
            ' go in the same order as the placeholders, code then name.
            aErtekek.Add(SLeft(c, 4)) : aErtekek.Add(Mid(c, 6))
        Next
        ' A ; a végén: INSERT ... VALUES több sorral, RETURNING nélkül.
        SQL.Sql2ExecuteP("INSERT INTO pt_t_telepules ([Irányítószám],[Település neve],[Ország]) VALUES " & cErtekek & ";", aErtekek.ToArray)
    End Sub

End Module
