' Manages user-defined extra fields attached to base tables. It keeps a fixed catalogue of field
' types, reads field metadata from pt_x_egyedimezo, and stores values in a companion table named
' "<base table>_egyedimezo". EgyediMezokKipakolasaHaVannak turns the metadata into input elements
' on a record form, and EgyediMezokKiiasaAdatbazisba reads the INPUT_ controls back into one
' INSERT or UPDATE. The column-list builders use the prefix from EgyediMezoPrefixe, so the
' prefixed names in views match the names the form searches for. It also builds a web-link context
' menu; two module fields carry the clicked row and client id from the menu to its click handler.
Imports System.Drawing
Imports Devart.Data.PostgreSql


Module pt_crm

    ''' <summary>
    ''' One catalogue entry. nId is the value matched against "Mező típusa id" in the metadata, and
    ''' cMegnevezes is the display name returned by Id2EgyediMezoTipus.
    ''' </summary>
    Structure strEgyediMezoTipusok
        Dim nId As Integer
        Dim cMegnevezes As String
        Dim cMegjegyzes As String
    End Structure

    ''' <summary>
    ''' Shared catalogue filled by Ini; it stays Nothing until Ini runs for the first time.
    ''' </summary>
    Public aEgyediMezoTipusok() As strEgyediMezoTipusok = Nothing
    ''' <summary>
    ''' Rebuilds the catalogue from scratch on every call, so repeated calls never duplicate
    ''' entries. It produces six entries with ids 10, 20, 21, 30, 40 and 50, the same values handled
    ''' by the Select Case in EgyediMezokKipakolasaHaVannak.
    ''' </summary>
    Sub Ini()
        If Not IsNothing(aEgyediMezoTipusok) Then aEgyediMezoTipusok = Nothing

        ' ReDim (0) creates a one-element array, so the first entry goes to index 0.
        ReDim aEgyediMezoTipusok(0)
        aEgyediMezoTipusok(0).nId = 10
        aEgyediMezoTipusok(0).cMegnevezes = "Egész szám"
        aEgyediMezoTipusok(0).cMegjegyzes = "Negatív vagy pozitív egész szám."

        ' Each later entry grows the array by one and writes to the new last index. For example,
        ' after the first entry UBound is 0, so the array becomes (1) and index 1 is filled.
        ReDim Preserve aEgyediMezoTipusok(UBound(aEgyediMezoTipusok) + 1)
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).nId = 20
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegnevezes = "Rövid szöveg"
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegjegyzes = "Név, cím és ehhez hasonló adatokhoz."

        ReDim Preserve aEgyediMezoTipusok(UBound(aEgyediMezoTipusok) + 1)
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).nId = 21
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegnevezes = "Hosszú szöveg"
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegjegyzes = "Jegyzeteléshez, nagyon hosszú szöveg."

        ReDim Preserve aEgyediMezoTipusok(UBound(aEgyediMezoTipusok) + 1)
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).nId = 30
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegnevezes = "Dátum"
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegjegyzes = "Teljes naptári dátum, pl. jogosítvány lejárati dátuma."

        ReDim Preserve aEgyediMezoTipusok(UBound(aEgyediMezoTipusok) + 1)
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).nId = 40
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegnevezes = "Logikai"
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegjegyzes = "Igen vagy nem típusú adatok, pl. vízálló vagy sem."

        ReDim Preserve aEgyediMezoTipusok(UBound(aEgyediMezoTipusok) + 1)
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).nId = 50
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegnevezes = "Felsorolás"
        aEgyediMezoTipusok(UBound(aEgyediMezoTipusok)).cMegjegyzes = "Megadható listából kell választani, pl.: tavasz, nyár, ősz, tél."
    End Sub


    ''' <summary>
    ''' Opens the field-management form for a table. The caller's form title is followed by a
    ''' translated suffix.
    ''' </summary>
    Sub EgyediMezokkezelese(ByVal cAlapTablaNeve As String, ByVal oToolTip As ToolTip, ByVal sender As Object, ByVal cFormtext As String)

        Dim f As New most.frm_x_EgyediMezokKezelese

        f.Text = cFormtext & " - " & pt_dic.x("Egyedi mezők kezelése")
        ' Replace changes every "_v_" to "_", so a view name such as "pt_v_t_ugyfel" becomes the
        ' base name "pt_t_ugyfel".
        f.cAlapTablaNeve = Replace(cAlapTablaNeve, "_v_", "_")

        pt.ShowForm(f, oToolTip, pt.frm_Main_ref, sender, True, True)

    End Sub

    ''' <summary>
    ''' Returns the display name for a type id, or "" when no entry matches; for example, 21 gives
    ''' "Hosszú szöveg". Ini is called each time so the lookup works even if nothing else has filled
    ''' the array.
    ''' </summary>
    Function Id2EgyediMezoTipus(ByVal nId As Integer) As String

        Id2EgyediMezoTipus = ""

        Call Ini()
        For n = 0 To UBound(aEgyediMezoTipusok)
            If aEgyediMezoTipusok(n).nId = nId Then Return aEgyediMezoTipusok(n).cMegnevezes
        Next

    End Function

    ''' <summary>
    ''' Adds one input element per defined extra field to the editing form, plus a heading element.
    ''' Field metadata is looked up by base table name. A field is shown only if the form's own
    ''' table or view has a column with the prefixed field name.
    ''' </summary>
    Public Sub EgyediMezokKipakolasaHaVannak(ByRef f As frm_t_Torzskarbantarto)

        'Függvény feladata:
        'A kor rekord szerkesztésére szolgáló forra automatikusan kiegészítése a
        'kiválasztott tábla számára definiált egyedi mezők beviteli mezőivel.
        '----------------------------------------------------------------------------------

        'Ha már tartalmaznak egye3di mezőket, kilépés:
        Dim n As Integer
        ' Guard against a second call: if any element in f.k_mind is already flagged as an extra
        ' field, nothing is added again.
        For n = 0 To UBound(f.k_mind)
            If f.k_mind(n).lEgyediMezo Then Return
        Next

        'Egyedi mezők feldolgozása. Mivel ~v_ nézetre is lefut minden alábbi SQL lekérdezés,
        'ezért _v_ lekérdezéseket alakítsunk át _-ra:
        Dim d_emz As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE [Tábla neve]='" & pt.SqlT(Replace(f.cSqlTableName, "_v_", "_"), -1, -1) & "' ORDER BY [id]", False, Nothing)
        Dim d_tbl As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & Replace(f.cSqlTableName, "_v_", "_") & " LIMIT 0", False, Nothing)

        Dim lDeveloper As Boolean = False

        If lDeveloper Then
            d_emz = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE [Tábla neve]='" & pt.SqlT(Replace(f.cSqlTableName, "_v_", "_"), -1, -1) & "' ORDER BY [id]", False, Nothing)
        End If

        ' LIMIT 0 returns no rows but keeps the column structure. This gives the column names of
        ' the form's table or view as it stands, without the "_v_" replacement, because view
        ' columns carry the prefixed names.
        Dim d_mrd As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & f.cSqlTableName & " LIMIT 0", False, Nothing)


        'Jelenlegi tábla mezőneveinek beolvasása karakterláncokba (mind funkcióra későbbi ellenőrzésekhez):
        Dim aColNames(d_mrd.Columns.Count - 1) As String
        For n = 0 To d_mrd.Columns.Count - 1
            aColNames(n) = d_mrd.Columns(n).Caption
        Next

        'Egyedi mezők létezésének vizsgálata:
        If d_emz.Rows.Count > 0 Then
            ' The heading element (cKontroll 6) is added whenever metadata rows exist. This
            ' happens even if none of the fields turns out to be present in the view.
            Dim strFormInputElements As New frm_t_Torzskarbantarto.FormInputElem

            'Egyedi mezők elválasztása címsorával:
            strFormInputElements.cKontroll = 6
            strFormInputElements.lEgyediMezo = True
            strFormInputElements.cText = pt_dic.x("Egyedi mezők")
            f.AddFormInputElem(strFormInputElements)

            'Összes adatmező feltöltése.
            For n = 0 To d_emz.Rows.Count - 1
                ' Assigning Nothing to the structure resets all of its fields to their defaults.
                ' Without this, settings of the previous field, such as MultiLine or the value
                ' range, would carry over to the next one.
                strFormInputElements = Nothing

                'Az egyedi mező csak akkor kerül a formra, ha a tábla (nézet) tartalmazza:
                Dim nPos As Integer = pt.TombenKeres(aColNames, pt_crm.EgyediMezoPrefixe(f.cSqlTableName) & d_emz.Rows(n)("Mező neve"), False)
                If nPos >= 0 Then
                    strFormInputElements.cText = pt_crm.EgyediMezoPrefixe(f.cSqlTableName) & d_emz.Rows(n)("Mező neve")
                    strFormInputElements.lKotelezo = CBool(d_emz.Rows(n)("Kötelező"))
                    strFormInputElements.cTooltip = CStr(d_emz.Rows(n)("Mező megjegyzés"))
                    strFormInputElements.lEgyediErtek = CBool((d_emz.Rows(n)("Egyedi")))
                    strFormInputElements.lEgyediMezo = True

                    ' Chooses the control kind from the type id: 4 NumericUpDown, 2 TextBox, 8
                    ' date picker, 3 CheckBox, 1 ComboBox. An id not listed here leaves cKontroll
                    ' at its default value, and the element is still added.
                    Select Case d_emz.Rows(n)("Mező típusa id")


                        Case 10                                                     '"Szám".
                            strFormInputElements.cKontroll = 4                      'Numeric UpDonw vezérlő.
                            strFormInputElements.nNumericUpDown_DecimalPlaces = 0   'Egész szám.


                            ' The range is ±99,999,999, and with 0 decimal places only whole
                            ' numbers can be entered.
                            strFormInputElements.nNumericUpDown_Min = -99999999     'Negatív szám is lehet
                            strFormInputElements.nNumericUpDown_Max = 99999999      'De nagyot se!


                        Case 20                                                     'Rövid szöveg
                            strFormInputElements.cKontroll = 2                      'TextBox
                            strFormInputElements.nTextBox_Maxlength = 100           '100 karakter ezek esetén bőven elég.


                        ' Unlike short text, no maximum length is set here.
                        Case 21                                                     'Hosszú szöveg (jegyzetelésre)
                            strFormInputElements.cKontroll = 2                      'TextBox vezérlő.
                            strFormInputElements.lTextBox_MultiLine = True          'Több soros szövegdoboz.


                        Case 30                                                     'Dátum
                            strFormInputElements.cKontroll = 8                      'Dátum kiválasztó mező.

                        Case 40                                                     'Logikai - Igen  vagy Nem érték
                            strFormInputElements.cKontroll = 3                      'CheckBox vezérlő.

                        Case 50                                                     'Felsorolás - egy soros szöveg.
                            strFormInputElements.cKontroll = 1                      'Választó mező.
                            strFormInputElements.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList   'Ne lehessen egyedi szöveget beírni!
                            ' The stored value list is split on CRLF. Each value becomes a literal
                            ' SELECT, and the SELECTs are joined with UNION so the ComboBox gets a
                            ' constant row source. For example, "tavasz", then a line break, then
                            ' "nyár" becomes "SELECT 'tavasz' UNION SELECT 'nyár' ". UNION drops
                            ' duplicate values, and no ORDER BY is added.
                            Dim aFelsorolasErtekek() As String = Split(d_emz.Rows(n)("Felsorolás értékei"), vbCrLf)

                            Dim cSqlCommand As String = ""
                            For i = 0 To UBound(aFelsorolasErtekek)
                                cSqlCommand = cSqlCommand & "SELECT '" & pt.SqlT(aFelsorolasErtekek(i), -1, -1) & "' "
                                If i < UBound(aFelsorolasErtekek) Then cSqlCommand = cSqlCommand & "UNION "
                            Next
                            strFormInputElements.cComboBox_SqlCommand = cSqlCommand


                    End Select
                    ' Added only inside the nPos check, so fields missing from the view never
                    ' reach the form.
                    f.AddFormInputElem(strFormInputElements)
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Writes the extra-field values of one base record as a single statement. If no companion row
    ''' exists yet it builds an INSERT, otherwise an UPDATE. Both use a SET-style assignment list,
    ''' so the same control loop serves both cases. In group-edit mode, an input counts only if the
    ''' CheckBox directly before it in the Controls collection is checked.
    ''' </summary>
    Public Sub EgyediMezokKiiasaAdatbazisba(ByVal cAlapTablaNeve As String, ByVal nAlapRekordId As Integer, ByVal tp As TabPage, Optional ByVal lCsoportosAdatmodositasbolHivva As Boolean = False)

        'Funkció feladata:
        'A megadott, kötelező vagy nem kötelező egyedi mezőértékek rögzítése a megadott tábla megadott
        'rekord sorához tartozó, a TabPage-en megadott vezérlőkben megadott értékekkel az Egyedi mezőket
        'tároló ..._egyedimezo táblába.

        'tp: Az egyedi mezőket tartalmazó TabPage.

        'Gen. figyelem! TabPage tartalmaz INPUT_ elejű kontrollokat, ezért ellenőrzésed előtt szűrés szükséges!

        Dim n As Integer

        ' View names are reduced to the base name, so the companion table and its key column are
        ' named after the base table.
        cAlapTablaNeve = Replace(cAlapTablaNeve, "_v_", "_") 'Esetleges VIEW-k nevének írásmódja kezelendő.
        Dim cEgyediMezoTablaNev = cAlapTablaNeve & "_egyedimezo"
        ' The companion row is found by its foreign key column "egyedimezo_<base>_id". LIMIT 1
        ' means d has 0 or 1 rows.
        Dim d As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cEgyediMezoTablaNev & " WHERE [egyedimezo_" & cAlapTablaNeve & "_id]=" & nAlapRekordId & " LIMIT 1", False, Nothing)
        Dim cINSERT_UPDATE_sql As String = ""

        If d.Rows.Count = 0 Then
            ' The INSERT starts with the foreign-key assignment and a trailing comma, so the
            ' column assignments from the loop can follow directly.
            cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "INSERT INTO " & cEgyediMezoTablaNev & " SET [egyedimezo_" & cAlapTablaNeve & "_id]=" & nAlapRekordId & ","
        Else
            cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "UPDATE " & cEgyediMezoTablaNev & " SET "
        End If

        ' A page with no controls returns before any SQL is run.
        If tp.Controls.Count = 0 Then Return            'Mező nélküli form.


        ' lUjra becomes True only when at least one control contributes an assignment. Without it,
        ' nothing is executed.
        Dim lUjra As Boolean = False
        For n = 0 To tp.Controls.Count - 1
            With tp.Controls(n)
                ' Only controls whose name starts with "INPUT_", in any letter case, are written;
                ' labels and group-edit CheckBoxes are skipped.
                If UCase(pt.SLeft(.Name, 6)) = "INPUT_" Then
                    Dim lFuttatas As Boolean = True
                    If lCsoportosAdatmodositasbolHivva Then
                        ' Relies on the Controls order: the selector CheckBox must sit at index
                        ' n-1, directly before its input control.
                        Dim c As CheckBox = tp.Controls(n - 1)
                        If c.CheckState = CheckState.Unchecked Then lFuttatas = False
                    End If
                    If lFuttatas Then
                        lUjra = True
                        ' Mid with a start of 3 skips the first two characters of the Tag. The Tag
                        ' must therefore hold a two-character prefix followed by the companion
                        ' table's column name.
                        cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "[" & Mid(.Tag, 3) & "]="
                        ' The match is on the exact runtime type name, so a derived control class
                        ' with another name falls through to Case Else.
                        Select Case .GetType().Name.ToString()
                            Case "TextBox"
                                'Direkt ellenőrizhető. lásd még....().Tag.Mid(3)
                                Dim c As TextBox = tp.Controls(n)
                                cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "'" & pt.SqlT(c.Text, -1, -1) & "',"
                            Case "DateTimePicker"
                                Dim c As DateTimePicker = tp.Controls(n)
                                ' An unchecked date picker stores null instead of its displayed
                                ' date.
                                If c.Checked Then
                                    cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "'" & pt.SQL.SqlDatum(c.Value, True, False) & "',"
                                Else
                                    cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "null,"
                                End If
                            Case "CheckBox"
                                Dim c As CheckBox = tp.Controls(n)
                                ' Only Checked gives TRUE; an Indeterminate state is written as
                                ' FALSE.
                                cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & IIf(c.CheckState = CheckState.Checked, "TRUE", "FALSE") & ","
                            Case "ComboBox"
                                Dim c As ComboBox = tp.Controls(n)
                                cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & "'" & pt.SqlT(c.Text, -1, -1) & "',"
                            Case "NumericUpDown"
                                Dim c As NumericUpDown = tp.Controls(n)
                                cINSERT_UPDATE_sql = cINSERT_UPDATE_sql & pt.SqlSzam(c.Value, False) & ","
                            Case Else
                                ' Raising here aborts the whole save. The statement is executed
                                ' only after the loop, so nothing partial reaches the database.
                                Err.Raise(1, , "Az 'EgyediMezokKiiasaAdatbazisba' függvényben nincs kezelve a(z) " & tp.Controls(n).GetType().Name.ToString() & " típusú vezérlő adatainak rögzítése.")
                        End Select
                    End If
                End If
            End With
        Next
        ' Drops the last character, the trailing comma of the final assignment, and appends a
        ' space before the optional WHERE. If no control contributed, the shortened text is never
        ' executed because lUjra stays False.
        cINSERT_UPDATE_sql = pt.SLeft(cINSERT_UPDATE_sql, cINSERT_UPDATE_sql.Length - 1) & " "

        ' The UPDATE is limited to the companion row found earlier, identified by its own key
        ' egyedimezo_id.
        If d.Rows.Count = 1 Then cINSERT_UPDATE_sql = cINSERT_UPDATE_sql + "WHERE [egyedimezo_id]=" & d.Rows(0)("egyedimezo_id") & " "
        If lUjra Then
            ' Inside an open transaction the statement is queued to join it; otherwise it runs at
            ' once.
            If pt.SQL.lTransactionActive Then
                pt.SQL.Add2Transaction(cINSERT_UPDATE_sql, -1, -1, False, "egyedimezo_id")
            Else
                pt.SQL.Sql2Execute(cINSERT_UPDATE_sql, False, -1, True, 60, -1, "", "egyedimezo_id")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds a comma-separated list of prefixed, bracketed extra-field columns from the metadata,
    ''' sorted by field name. Example for pt_t_tetel with fields "Súly" and "Szín": "[t:Súly]
    ''' ,[t:Szín]" plus one trailing space. With the flag set, it is "[t:Súly] ,[t:Szín] , ". With
    ''' no fields, the result is "".
    ''' </summary>
    Function SqlSelectEgyediMezok(ByVal cTablaNeve As String, ByVal lTegyenVesszotVegereHaNemUres As Boolean) As String

        'Függvény feladata:
        'Lekérdezés SQL kódjának összeállítása a megadott tábla megadott rekord sorához tartozó
        'Egyedi mezőket tartalmazó ..._egyedimezo táblából.

        Dim cPrefix As String = EgyediMezoPrefixe(cTablaNeve)

        ' The metadata is matched on the name exactly as passed, with no "_v_" replacement here.
        Dim d = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE [Tábla neve]='" & pt.SqlT(cTablaNeve, -1, -1) & "' ORDER BY [Mező neve]", False, Nothing)

        SqlSelectEgyediMezok = ""
        For n = 0 To d.Rows.Count - 1
            SqlSelectEgyediMezok = SqlSelectEgyediMezok + "[" & cPrefix & d.Rows(n)("Mező neve") & "] ,"
        Next
        If SqlSelectEgyediMezok <> "" Then SqlSelectEgyediMezok = pt.SLeft(SqlSelectEgyediMezok, SqlSelectEgyediMezok.Length - 1)
        If lTegyenVesszotVegereHaNemUres Then
            If SqlSelectEgyediMezok <> "" Then SqlSelectEgyediMezok = SqlSelectEgyediMezok & ","
        End If
        If SqlSelectEgyediMezok <> "" Then SqlSelectEgyediMezok = SqlSelectEgyediMezok & " "
    End Function

    ''' <summary>
    ''' Builds the same kind of list, but from the companion table's own columns instead of the
    ''' metadata. Column 0 is skipped, as is any column ending in "_id", and the table's column
    ''' order is kept.
    ''' </summary>
    Function SqlSelectEgyediMezok_20230725ig(ByVal cTablaNeve As String, ByVal lTegyenVesszotVegereHaNemUres As Boolean) As String

        'Függvény feladata:
        'Lekérdezés SQL kódjának összeállítása a megadott tábla megadott rekord sorához tartozó
        'Egyedi mezőket tartalmazó ..._egyedimezo táblából.

        Dim cPrefix As String = EgyediMezoPrefixe(cTablaNeve)
        Dim d As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & "_egyedimezo LIMIT 0", False, Nothing)

        SqlSelectEgyediMezok_20230725ig = ""
        For n = 1 To d.Columns.Count - 1
            If pt.SRight(d.Columns(n).Caption, 3) <> "_id" Then
                SqlSelectEgyediMezok_20230725ig = SqlSelectEgyediMezok_20230725ig & "[" & cPrefix & d.Columns(n).Caption & "] ,"
            End If
        Next
        If SqlSelectEgyediMezok_20230725ig <> "" Then SqlSelectEgyediMezok_20230725ig = pt.SLeft(SqlSelectEgyediMezok_20230725ig, SqlSelectEgyediMezok_20230725ig.Length - 1)
        If lTegyenVesszotVegereHaNemUres Then
            If SqlSelectEgyediMezok_20230725ig <> "" Then SqlSelectEgyediMezok_20230725ig = SqlSelectEgyediMezok_20230725ig & ","
        End If
        If SqlSelectEgyediMezok_20230725ig <> "" Then SqlSelectEgyediMezok_20230725ig = SqlSelectEgyediMezok_20230725ig & " "
    End Function

    ''' <summary>
    ''' Maps a table or its view to the prefix used for extra-field column names. The five listed
    ''' pairs map to one letter plus a colon; both names in a pair give the same prefix, so callers
    ''' may pass either. Any other name gets itself plus a colon, for example "pt_x_foo" gives
    ''' "pt_x_foo:".
    ''' </summary>
    Function EgyediMezoPrefixe(cTablaNeve As String) As String

        'Függvény feladata:
        'Az adott tábla illetve, esetleges nézet egyedi mezőinek prefixumának meghatározása.

        Select Case cTablaNeve
            Case "pt_t_ugyfel", "pt_v_t_ugyfel"                 'pt_t_ugyfel~ adatokat tartalmaz.
                EgyediMezoPrefixe = "ü:"                        'U ékezettel!

            Case "pt_t_tetel", "pt_v_t_tetel"                   'pt_t_tetel~ adatokat tartalmaz.
                EgyediMezoPrefixe = "t:"

            Case "pt_m_bizonylat_fej", "pt_v_m_bizonylat_fej"   'pt_m_bizonylat~ adatokat tartalmaz.
                EgyediMezoPrefixe = "b:"

            Case "pt_telefon_beszelgetes_naplo", "pt_v_telefon_beszelgetes_naplo"
                EgyediMezoPrefixe = "h:"

            Case "pt_doku_iktatas", "pt_v_doku_iktatas"
                EgyediMezoPrefixe = "d:"

            Case Else
                EgyediMezoPrefixe = cTablaNeve & ":"
        End Select
    End Function

    ''' <summary>
    ''' Produces select items for a view definition. Each column becomes
    ''' "&lt;table&gt;_egyedimezo.[col] As [prefix + col]", so the view exposes exactly the prefixed
    ''' names that EgyediMezokKipakolasaHaVannak searches for. For example, column "Szín" of
    ''' pt_t_tetel becomes "pt_t_tetel_egyedimezo.[Szín] As [t:Szín]".
    ''' </summary>
    Function SqlEgyediMezokNezetLetrehozasakor(ByVal cTablaNeve As String, ByVal lTegyenVesszotVegereHaNemUres As Boolean) As String

        'Függvény feladata:
        'Lekérdezés SQL kódjának összeállítása a megadott tábla megadott rekord sorához tartozó
        'Egyedi mezőket tartalmazó ..._egyedimezo táblából.
        'Speciálisan adatbázis nézet létrehozásához készült (lásd: Admin_6.pg_expand_view függvény).
        '--------------------------------------------------------------------------------------------

        Dim cPrefix As String = EgyediMezoPrefixe(cTablaNeve)
        Dim d As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & "_egyedimezo LIMIT 0", False, Nothing)

        SqlEgyediMezokNezetLetrehozasakor = ""
        ' Starting at 1 excludes the first column regardless of its name; other columns ending in
        ' "_id" are excluded as key columns.
        For n = 1 To d.Columns.Count - 1
            If pt.SRight(d.Columns(n).Caption, 3) <> "_id" Then
                SqlEgyediMezokNezetLetrehozasakor = SqlEgyediMezokNezetLetrehozasakor & cTablaNeve & "_egyedimezo" & ".[" & d.Columns(n).Caption & "] As [" & cPrefix & d.Columns(n).Caption & "] ,"
            End If
        Next
        If SqlEgyediMezokNezetLetrehozasakor <> "" Then SqlEgyediMezokNezetLetrehozasakor = pt.SLeft(SqlEgyediMezokNezetLetrehozasakor, SqlEgyediMezokNezetLetrehozasakor.Length - 1)
        If lTegyenVesszotVegereHaNemUres Then
            If SqlEgyediMezokNezetLetrehozasakor <> "" Then
                SqlEgyediMezokNezetLetrehozasakor = SqlEgyediMezokNezetLetrehozasakor & ","
            End If
        End If
        ' Unlike the two functions above, the space is appended even when the list is empty, so an
        ' empty result is " " rather than "".
        SqlEgyediMezokNezetLetrehozasakor = SqlEgyediMezokNezetLetrehozasakor & " "

    End Function

    ''' <summary>
    ''' Opens the editor for one record's extra-field values and returns the DialogResult from
    ''' pt.ShowForm. The user control receives the table, the id column name and the id before the
    ''' form is shown.
    ''' </summary>
    Public Function EgyediMezoAdatlap(cAlapTablaNeve As String, cIdMezoNeve As String, nID As Integer, oToolTip As ToolTip, fOwner As Form, iIcon As Image) As DialogResult
        Dim f As New frm_x_EgyediMezok_ErtekekSzerkesztese_Adatlap
        f.Icon = pt.Image2Icon(iIcon, 16)
        f.nId = nID
        f.Text = pt_dic.x("Egyedi mezők") & " - " & fOwner.Text
        f.Usr_EgyediMezok1.Ini(cAlapTablaNeve, cIdMezoNeve, nID)

        EgyediMezoAdatlap = pt.ShowForm(f, oToolTip, fOwner, Nothing, True, True)
    End Function

    ''' <summary>
    ''' These fields carry the menu's context to WeblinkKapcsolatMenu_ClickEsemeny, which receives
    ''' only the clicked item. Each call of WeblinkKapcsolatMenu overwrites them, so a click uses
    ''' the values from the most recent call.
    ''' </summary>
    Private WeblinkKapcsolatMenu_dgrdSor As DataGridViewRow
    Private WeblinkKapcsolatMenu_nPt_t_ugyfel_id As Integer

    ''' <summary>
    ''' Lists links with source '.' every time. A 'T' link is added when the grid has a "Tétel ID"
    ''' column, and an 'Ü' link when it has an "Ügyfél ID" column. Without a grid row, 'Ü' links
    ''' appear only if a positive client id is given. A separator and an edit item tagged
    ''' "szerkesztes_form" close the menu.
    ''' </summary>
    Public Sub WeblinkKapcsolatMenu(ByVal cHivo As Control, Optional dgrdSor As DataGridViewRow = Nothing, Optional nPt_t_ugyfel_id As Integer = 0)

        'A Weblink kapcsolat menü funkció feladata:
        'Weblink kapcsolatok legördülő menüben való feltöltése.
        'Menüpont kiválasztása esetén a kiválasztott Weblink kapcsolat URL-jének megnyitása.

        WeblinkKapcsolatMenu_dgrdSor = dgrdSor              'Mivel a függvényen belül használjuk,
        WeblinkKapcsolatMenu_nPt_t_ugyfel_id = nPt_t_ugyfel_id
        Dim mnuWeblinkKapcsolat As New ContextMenuStrip     'ezért nem lehet lokálisan definiálni!

        Dim d As DataTable
        Dim cSql As String = ""
        cSql = cSql & "Select * FROM pt_crm_weblinkkapcsolat "
        cSql = cSql & "WHERE [Adat forrása]='.' "

        If Not IsNothing(dgrdSor) Then
            For n = 0 To dgrdSor.Cells.Count - 1
                Select Case WeblinkKapcsolatMenu_dgrdSor.HeaderCell.DataGridView.Columns(n).HeaderText
                    Case "Tétel ID"
                        cSql = cSql & "OR [Adat forrása]='T' "
                    Case "Ügyfél ID"
                        cSql = cSql & "OR [Adat forrása]='Ü' "
                End Select
            Next
        Else
            If nPt_t_ugyfel_id > 0 Then cSql = cSql & "OR [Adat forrása]='Ü' "
        End If

        cSql = cSql & "ORDER BY [Megnevezés]"

        d = pt.SQL.Sql2DataTable(cSql, False, Nothing)

        For n = 0 To d.Rows.Count - 1
            ' The item text is the link's name. The click handler uses this text to find the link
            ' row again.
            mnuWeblinkKapcsolat.Items.Add(d.Rows(n)("Megnevezés"))
            mnuWeblinkKapcsolat.Items(mnuWeblinkKapcsolat.Items.Count - 1).ToolTipText = d.Rows(n)("Leírás")
            AddHandler mnuWeblinkKapcsolat.Items(mnuWeblinkKapcsolat.Items.Count - 1).Click, AddressOf WeblinkKapcsolatMenu_ClickEsemeny
        Next

        If mnuWeblinkKapcsolat.Items.Count > 0 Then
            ' A "-" item becomes a separator. It is added only when at least one link precedes it.
            mnuWeblinkKapcsolat.Items.Add("-")
        End If

        mnuWeblinkKapcsolat.Items.Add(pt_dic.x("Weblink kapcsolatok szerkesztése"))
        AddHandler mnuWeblinkKapcsolat.Items(mnuWeblinkKapcsolat.Items.Count - 1).Click, AddressOf WeblinkKapcsolatMenu_ClickEsemeny
        mnuWeblinkKapcsolat.Items(mnuWeblinkKapcsolat.Items.Count - 1).Tag = "szerkesztes_form"

        pt.GombhozTartozoMenuMegjelenitese(cHivo, mnuWeblinkKapcsolat, False)

    End Sub

    ''' <summary>
    ''' Opens the link editor for the tagged item. For any other item it reloads the link by its
    ''' name, fetches the client or item row, and fills "&lt;column name&gt;" placeholders with
    ''' URL-escaped values. Only an absolute http or https address is then opened.
    ''' </summary>
    Private Sub WeblinkKapcsolatMenu_ClickEsemeny(sender As Object, e As EventArgs)

        'A Weblink kapcsolat funkciók menüpontjaihoz tartozó függvény.

        Dim mnuWeblinkKapcsolat As ToolStripMenuItem = sender
        If mnuWeblinkKapcsolat.Tag = "szerkesztes_form" Then
            Dim f As New frm_WebLinkKapcsolatokSzerkesztese
            pt.ShowForm(f, Nothing, pt.frm_Main_ref, sender, False, True)
        Else

            Dim d_wlk As DataTable                                                                          'Weblink kapcsolat táblájához tartozó DataTable.
            ' ILIKE matches the name without regard to letter case, and LIMIT 1 takes a single row
            ' even if several names match.
            d_wlk = pt.SQL.Sql2DataTable("SELECT * FROM pt_crm_weblinkkapcsolat WHERE [Megnevezés] ILIKE '" & pt.SqlT(mnuWeblinkKapcsolat.Text, -1, -1) & "' LIMIT 1", False, Nothing)



            Dim d_adat As DataTable                                                                         'Csak 1 rekord lehet a táblában, ezért csak egy rekorddal is elintézhető.
            Dim nId As Integer = 0
            ' Only the sources 'Ü' and 'T' lead to a data row. Any other value shows a message and
            ' stops before any link is built.
            Select Case d_wlk.Rows(0)("Adat forrása")
                Case "Ü"
                    ' Without a grid row, the client id stored when the menu was opened is used.
                    ' Otherwise the id is read from the row's "Ügyfél ID" cell.
                    If IsNothing(WeblinkKapcsolatMenu_dgrdSor) Then
                        nId = WeblinkKapcsolatMenu_nPt_t_ugyfel_id
                    Else
                        nId = Convert.ToInt32(pt.Sval(WeblinkKapcsolatMenu_dgrdSor.Cells("Ügyfél ID").Value))
                    End If
                    d_adat = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & nId & " LIMIT 1", False, Nothing)
                Case "T"
                    nId = Convert.ToInt32(pt.Sval(WeblinkKapcsolatMenu_dgrdSor.Cells("Tétel ID").Value))
                    d_adat = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & nId & " LIMIT 1", False, Nothing)
                Case Else
                    pt_MsgBox.MsgBox("Hibás adatforrás érték a weblink beállításnál!", vbExclamation, Nothing)
                    Return
            End Select


            ' An id of 0 means the id column was missing or the cell had no value, so no link is
            ' opened.
            If nId = 0 Then
                pt_MsgBox.MsgBox("A weblink funkció itt nem működik, mert a hiányzik az Ügyfél vagy Tétel ID oszlop, vagy ennek értéke nincs megadva.", vbExclamation, Nothing)
            Else


                Dim cLinkCim As String = pt.Strim(d_wlk.Rows(0)("Link"), "", False)
                For n = 0 To d_adat.Columns.Count - 1
                    Dim cMezonev As String = d_adat.Columns(n).ColumnName
                    ' Every column of the fetched row may appear as a placeholder. For example,
                    ' "<Név>" with the value "A B" becomes "A%20B". Placeholders naming no column
                    ' stay in the text and may fail the address check below.
                    cLinkCim = Replace(cLinkCim, "<" & cMezonev & ">", Uri.EscapeDataString(d_adat.Rows(0)(n).ToString))
                Next
                ' Line breaks stored in the link text are removed after substitution, so the text
                ' forms a single address.
                cLinkCim = Replace(cLinkCim, vbCrLf, "")
                Dim oLinkUri As Uri = Nothing
                ' OrElse prevents Scheme from being read when TryCreate has failed and oLinkUri is
                ' Nothing.
                If Not Uri.TryCreate(Trim(cLinkCim), UriKind.Absolute, oLinkUri) OrElse
                   (oLinkUri.Scheme <> Uri.UriSchemeHttp AndAlso oLinkUri.Scheme <> Uri.UriSchemeHttps) Then
                    pt_MsgBox.MsgBox("A weblink címe nem érvényes webcím: " & cLinkCim, vbExclamation, Nothing)
                    Return
                End If
                Process.Start(oLinkUri.AbsoluteUri)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the ComboBox once, while it is empty, with the prefixed extra-field names of three
    ''' tables. The bracketed lists from SqlSelectEgyediMezok are stripped of brackets, split on
    ''' commas, trimmed, and empty pieces are dropped. For example, "[b:Szín] ," yields "b:Szín".
    ''' </summary>
    Sub EgyediMezoKivalasztoCmbFeltoltese(ByRef cmb As ComboBox)

        If cmb.Items.Count = 0 Then
            Dim cSql As String = ""
            cmb.Sorted = True                                   'Ábécé sorrendbe rendezésre kér!
            cSql = cSql & SqlSelectEgyediMezok("pt_m_bizonylat_fej", True)
            cSql = cSql & SqlSelectEgyediMezok("pt_t_ugyfel", True)
            cSql = cSql & SqlSelectEgyediMezok("pt_t_tetel", True)
            cSql = Replace(cSql, "[", "")
            cSql = Replace(cSql, "]", "")

            Dim a() As String = Split(cSql, ",")

            For n = 0 To UBound(a)
                If Trim(a(n)) <> "" Then cmb.Items.Add(Trim(a(n)))
            Next

        End If

        ' The box is enabled only when at least one name is available.
        If cmb.Items.Count = 0 Then
            cmb.Enabled = False
        Else
            cmb.Enabled = True
        End If

    End Sub


End Module
