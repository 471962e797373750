' Checks, in a fixed order, whether a new document on this form may be finished, stopping at the
' first failed check. Each failure marks a control or shows a message and returns False. The
' checks cover the header, customer and address, EU VAT number, currency, exchange rates, payment
' method, languages and item count. When module 40 is present, settings can add database checks on
' the stored items for missing expiry dates and LOT numbers. A final check rejects mixing OSS VAT
' with other VAT.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the tray in parentheses only when one is given, so "P1" with "T2" gives "P1 (T2)",
    ''' and "P1" with "" stays "P1".
    ''' </summary>
    Private Function NyomtatoTeljesNeve(cNyomtato As String, cTalca As String) As String
        NyomtatoTeljesNeve = ""
        NyomtatoTeljesNeve = cNyomtato
        If cTalca = "" Then Exit Function
        NyomtatoTeljesNeve = NyomtatoTeljesNeve & " (" & cTalca & ")"
    End Function

    ''' <summary>
    ''' Returns True only when every check passes. lKelltetel turns the item count check on or off,
    ''' and lElonezet is passed negated to the VAT number check.
    ''' </summary>
    Public Function Kotelezokrendben(Optional lKelltetel As Boolean = True, Optional lElonezet As Boolean = False) As Boolean
        ' Runs before any check. The later item queries filter on nPt_m_bizonylat_fej_id.
        FejlecLetrehozasaVagyModositasa()
        ' Clears marks from an earlier run so only the current failure is flagged.
        ErrorProvider1.Clear()

        If cmb_Ugyfel.NincsKivalasztva Then Return False

        ' Line breaks are removed before trimming, so an address made only of blank lines counts
        ' as empty.
        If Trim(Replace(txt_Ugyfel.Text, vbNewLine, "")) = "" Then
            pt.SetError(cmb_Ugyfel, ErrorProvider1, "Válasszon ki egy ügyfelet és a cím is kötelező!")
            Return False
        End If

        ' A failed confirmation does not block on its own. Answering Yes continues with the
        ' remaining checks.
        If Not pt_vies.UgyfelKozossegiAdoszamRendben(cmb_Ugyfel.SelectedValue, Not lElonezet, True) Then
            If pt_MsgBox.MsgBox("Az ügyfél közösségi adószámának érvényességét nem sikerült megerősíteni. Ennek ellenére folytatja a bizonylat kiállítását?", vbQuestion + vbYesNo, Me.Text) = MsgBoxResult.No Then
                Return False
            End If
        End If

        If pt.ComboBoxUres(cmb_Penznem, ErrorProvider1, False, lbl_PenzBank) Then Return False

        ' The rate fields are checked only while they are both visible and enabled.
        If Usr_ArfolyamBeviteliMezo_HUF.Visible And Usr_ArfolyamBeviteliMezo_HUF.Enabled Then
            If Not Usr_ArfolyamBeviteliMezo_HUF.ArfolyamBeallitva() Then Return False
        End If

        If Usr_ArfolyamBeviteliMezo_KV.Visible And Usr_ArfolyamBeviteliMezo_KV.Enabled Then
            If Not Usr_ArfolyamBeviteliMezo_KV.ArfolyamBeallitva() Then Return False
        End If

        If cmb_FizetesiMod.Visible Then
            If pt.ComboBoxUres(cmb_FizetesiMod, ErrorProvider1, False, lbl_FizetesiMod) Then Return False
        End If

        ' Languages are compared by displayed text, so two equal entries fail even if both are
        ' blank.
        If cmb_NyelvElsodleges.Text = cmb_NyelvMasodlagos.Text Then
            pt.SetError(cmb_NyelvElsodleges, ErrorProvider1, "Az elsődleges és másodlagos nyelv nem lehet azonos.")
            Return False
        End If

        If lKelltetel Then
            ' Counts the rows in the grid, not the rows in the database.
            If ugrd_Tetelek.DataGridView1.RowCount = 0 Then
                ErrorProvider1.SetError(ugrd_Tetelek, "A bizonylat nem tartalmaz egyetlen tételt sem.")
                pt.BuborekTipp(cmd_Felvitel, "Kérem vigyen fel legalább egy tételt a bizonylatra.", "Hiba", ToolTipIcon.Error)
                Return False
            End If
        End If

        If pt.VanIlyenModul(40, False) Then
            ' ** Lejárati dátum kötelezősége 
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then
                ' Selects items of this header that have a source warehouse id above zero, expiry
                ' handling switched on and no expiry date.
                Dim dt As Data.DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id &
                                                                " AND [Forrás pt_t_raktarak_id] > 0" &
                                                                " AND [Lejárati dátum kezelése]=TRUE" &
                                                                " AND [Lejárati dátum] IS NULL" &
                                                                " ORDER BY [id]", False, Nothing)

                If dt.Rows.Count > 0 Then
                    ' The message shows the number of failing items and the name of the first one,
                    ' ordered by id.
                    pt_MsgBox.MsgBox("A bizonylaton szerepelnek olyan tételek melyeknek nincs kitöltve a lejárati dátum értéke." & vbNewLine &
                                     "Hibás tételek száma: " & dt.Rows.Count & vbNewLine &
                                     "Példa: " & dt.Rows(0)("Tétel megnevezés"), MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If
            End If

            ' ** LOTkezelés 
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then
                ' Same filter as the expiry check, but for LOT-handled items whose LOT number is
                ' an empty string.
                Dim dt As Data.DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id &
                                                                " AND [Forrás pt_t_raktarak_id] > 0" &
                                                                " AND [LOT kezelése]=TRUE" &
                                                                " AND [LOT szám]=''" &
                                                                " ORDER BY [id]", False, Nothing)

                If dt.Rows.Count > 0 Then
                    pt_MsgBox.MsgBox("A bizonylaton szerepelnek olyan tételek melyeknek nincs kitöltve a LOT szám értéke." & vbNewLine &
                                     "Hibás tételek száma: " & dt.Rows.Count & vbNewLine &
                                     "Példa: " & dt.Rows(0)("Tétel megnevezés"), MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If
            End If
        End If

        ' ** OSS ÁFA vész és egyéb áfaval keverten.
        If pt_nav.BizonylatonKeverveVanOssEsMasAfa(nPt_m_bizonylat_fej_id) Then
            pt.Dolgozom(Me, False)
            pt_MsgBox.MsgBox("A bizonylaton szerepel tétel OSS és ettől eltérő ÁFA is. " &
                             "OSS esetében, csak OSS ÁFA szerepelhet a bizonylaton.", vbExclamation, Me.Text)
            Return False
        End If

        Return True
    End Function

End Class
