''' <summary>
''' A dialog for changing one item's net purchase price, net sale price and gross sale price. When
''' the form is shown, a timer loads the item row by nPt_t_tetel_id, fills the current and new price
''' boxes and derives markup percentages from them. The new-price boxes then stay in step with each
''' other: a purchase price or markup change recomputes both sale prices, and a net or gross sale
''' edit recomputes the other sale price and the markup. On OK the three prices are written back for
''' that id, pt.ArtortenetRekordokAktualizalasa runs for it, and the markup is saved with
''' pt.RegWrite_AB.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
    ''' <summary>
    ''' The caller must set this before showing the form; if it is 0, the load tick warns the user
    ''' and closes the dialog with Cancel.
    ''' </summary>
    Public nPt_t_tetel_id As Integer
    ''' <summary>
    ''' Stays Nothing until the load tick fills it. The ValueChanged handlers read row 0's "ÁFA
    ''' kulcs" from it, and EladasiArSzamitasaSzazalekAlapjan does nothing while it is Nothing.
    ''' </summary>
    Public dtPt_t_tetel As DataTable
    ''' <summary>
    ''' True only while UjArresSzazalekKiszamitasa writes the markup box, so that write does not
    ''' recompute the sale prices from the markup.
    ''' </summary>
    Private bArresSzazalekSzamitasa As Boolean
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Moving focus to the button takes it off the NumericUpDown being edited, so typed text
        ' reaches Value before the values are read.
        cmd_Rendben.Focus()
        With pt.SQL
            ' Each price is formatted by pt.SqlSzam, and LIMIT 1 keeps the update to the single
            ' row with this id.
            .Sql2Execute("UPDATE pt_t_tetel" &
                         " SET [Beszerzési nettó egységár]=" & pt.SqlSzam(nud_UjNettobeszerzesi.Value, False) &
                         ",[Eladási nettó egységár]=" & pt.SqlSzam(nud_UjNettoEladasi.Value, False) &
                         ",[Eladási bruttó egységár]=" & pt.SqlSzam(nud_UjBruttoEadasi.Value, False) &
                         " WHERE [id]=" & nPt_t_tetel_id &
                         " LIMIT 1", False, -1, True, 60, -1, "", "id")

        End With
        pt.ArtortenetRekordokAktualizalasa({nPt_t_tetel_id})
        '-----------------------------------------------------------
        pt.RegWrite_AB(Me.Name & "_" & nud_ArresSzazalek.Name, nud_ArresSzazalek.Value, False, 0)
        '-----------------------------------------------------------
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub UjArresSzazalekKiszamitasa()
        '////////////////////////////////////
        Dim nKulonbseg As Decimal
        ' Example: new purchase 80 and new net sale 100 give a difference of 20, so the markup is
        ' 100*(20/80) = 25. A purchase price of 0 skips the division and leaves the markup as it
        ' was.
        nKulonbseg = nud_UjNettoEladasi.Value - nud_UjNettobeszerzesi.Value
        If nud_UjNettobeszerzesi.Value > 0 Then
            ' The Finally block clears the flag even if setting the value throws, so later markup
            ' edits still drive the prices.
            bArresSzazalekSzamitasa = True
            Try
                pt.SetNumericUpDownValue(nud_ArresSzazalek, 100 * (nKulonbseg / nud_UjNettobeszerzesi.Value))
            Finally
                bArresSzazalekSzamitasa = False
            End Try
        End If
        '////////////////////////////////////
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub


    Private Sub frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Loading is deferred to a timer tick, so the form is already visible when the query
            ' and the dialog-closing checks run.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so the load runs once per showing.
        tmr_Load.Enabled = False
        If pt.Sval(nPt_t_tetel_id) = 0 Then
            Me.Visible = False
            pt_MsgBox.MsgBox("Nincs kiválasztva tétel!", MsgBoxStyle.Exclamation, Nothing)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' The precision is set before any values are assigned, so all six price boxes show prices
        ' with the same number of decimals.
        nud_JelenlegiBruttoEladasi.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_JelenlegiNettoBeszerzesi.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_JelenlegiNettoEladasi.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_UjBruttoEadasi.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_UjNettobeszerzesi.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_UjNettoEladasi.DecimalPlaces = pt.nEgységárTizedesekSzáma

        dtPt_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)

        If dtPt_t_tetel.Rows.Count = 1 Then
            txt_Penznem.Text = dtPt_t_tetel.Rows(0)("Pénznem")
            '---------------------------------------------------------------------------------------------
            nud_JelenlegiNettoBeszerzesi.Value = pt.Sval(dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár"))
            nud_JelenlegiNettoEladasi.Value = pt.Sval(dtPt_t_tetel.Rows(0)("Eladási nettó egységár"))
            nud_JelenlegiBruttoEladasi.Value = pt.Sval(dtPt_t_tetel.Rows(0)("Eladási bruttó egységár"))
            ' A nonzero new purchase price already in the box is kept; only 0 is replaced by the
            ' current price. This assignment also fires the purchase handler, which now sees the
            ' loaded row.
            If nud_UjNettobeszerzesi.Value = 0 Then
                nud_UjNettobeszerzesi.Value = nud_JelenlegiNettoBeszerzesi.Value
            End If
            nud_UjNettoEladasi.Value = nud_JelenlegiNettoEladasi.Value
            nud_UjBruttoEadasi.Value = nud_JelenlegiBruttoEladasi.Value
            ' The current markup is set to 0 when the sale price is 0. It is computed only when
            ' both prices are positive and is left as it was when only the purchase price is 0.
            If nud_JelenlegiNettoEladasi.Value > 0 Then
                If pt.Sval(dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")) > 0 Then
                    pt.SetNumericUpDownValue(nud_JelenlegiArresSzazalek, 100 * ((nud_JelenlegiNettoEladasi.Value - nud_JelenlegiNettoBeszerzesi.Value) / dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")))
                End If
            Else
                pt.SetNumericUpDownValue(nud_JelenlegiArresSzazalek, 0)
            End If
        End If
        '////////////////////////////////////
        Dim nKulonbseg As Decimal
        ' Writing the new markup box with the flag False fires its ValueChanged, which recomputes
        ' the sale prices from the new purchase price. Example: stored prices 80/100 give a markup
        ' of 25; with a kept new purchase of 90 the new net sale becomes 112.5.
        If dtPt_t_tetel.Rows.Count > 0 AndAlso pt.Sval(dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")) > 0 AndAlso pt.Sval(dtPt_t_tetel.Rows(0)("Eladási nettó egységár")) > 0 Then
            nKulonbseg = dtPt_t_tetel.Rows(0)("Eladási nettó egységár") - dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")
            pt.SetNumericUpDownValue(nud_ArresSzazalek, 100 * (nKulonbseg / dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")))
        Else
        End If
        Try
            ' Recomputes explicitly because ValueChanged does not fire if the markup box already
            ' held this value. Errors here are swallowed so the focus still lands on the net sale
            ' box.
            If nud_ArresSzazalek.Value <> 0 Then
                EladasiArSzamitasaSzazalekAlapjan()
            End If
            nud_UjNettoEladasi.Focus()
            nud_UjNettoEladasi.Select()
        Catch ex As Exception

        End Try
        '////////////////////////////////////

    End Sub

    Private Sub nud_UjNettoEladasi_GotFocus(sender As Object, e As EventArgs) Handles nud_UjNettoEladasi.GotFocus
        Dim nud As NumericUpDown
        nud = DirectCast(sender, NumericUpDown)
        ' Selects the whole text (up to 100 characters), so typing replaces the value instead of
        ' inserting into it.
        nud.Select(0, 100)
    End Sub

    Private Sub nud_UjNettoEladasi_KeyUp(sender As Object, e As KeyEventArgs) Handles nud_UjNettoEladasi.KeyUp
    End Sub

    Private Sub nud_UjBruttoEadasi_GotFocus(sender As Object, e As EventArgs) Handles nud_UjBruttoEadasi.GotFocus
        Dim nud As NumericUpDown
        nud = DirectCast(sender, NumericUpDown)
        nud.Select(0, 100)
    End Sub

    Private Sub nud_UjBruttoEadasi_KeyUp(sender As Object, e As KeyEventArgs) Handles nud_UjBruttoEadasi.KeyUp
    End Sub
    Private Sub nud_ArresSzazalek_GotFocus(sender As Object, e As EventArgs) Handles nud_ArresSzazalek.GotFocus
        Dim nud As NumericUpDown
        nud = DirectCast(sender, NumericUpDown)
        nud.Select(0, 100)
    End Sub

    ''' <summary>
    ''' A user edit of the markup drives both sale prices. The call is skipped while
    ''' UjArresSzazalekKiszamitasa is writing the box.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles nud_ArresSzazalek.ValueChanged
        If Not bArresSzazalekSzamitasa Then
            EladasiArSzamitasaSzazalekAlapjan()
        End If
    End Sub
    Public Sub EladasiArSzamitasaSzazalekAlapjan()
        On Error GoTo err_
        If IsNothing(dtPt_t_tetel) Then
            Exit Sub
        End If
        ' Example: purchase 80 with a markup of 25 gives a net sale of 80*1.25 = 100, and the
        ' gross comes from pt.Brutto with the row's VAT key. Any error, such as a value outside a
        ' box's range, is cleared and the update is dropped.
        nud_UjNettoEladasi.Value = nud_UjNettobeszerzesi.Value * (1 + (nud_ArresSzazalek.Value / 100))
        nud_UjBruttoEadasi.Value = pt.Brutto(nud_UjNettoEladasi.Value, dtPt_t_tetel.Rows(0)("ÁFA kulcs"))
        Exit Sub
err_:
        Err.Clear()

    End Sub

    Private Sub nud_UjNettoEladasi_ValueChanged(sender As Object, e As EventArgs) Handles nud_UjNettoEladasi.ValueChanged
        On Error GoTo err_
        If IsNothing(dtPt_t_tetel) Then
            Exit Sub
        End If

        ' The gross box is written only when it differs, which avoids re-entering the gross
        ' handler with an identical value.
        If Not (nud_UjBruttoEadasi.Value = pt.Brutto(nud_UjNettoEladasi.Value, dtPt_t_tetel.Rows(0)("ÁFA kulcs"))) Then
            nud_UjBruttoEadasi.Value = pt.Brutto(nud_UjNettoEladasi.Value, dtPt_t_tetel.Rows(0)("ÁFA kulcs"))
        End If
        ' Setting the markup here does not re-run EladasiArSzamitasaSzazalekAlapjan, so the
        ' typed net sale price is kept as entered.
        UjArresSzazalekKiszamitasa()

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub nud_UjBruttoEadasi_ValueChanged(sender As Object, e As EventArgs) Handles nud_UjBruttoEadasi.ValueChanged
        '//////////////////////////////////////////
        If Not (nud_UjNettoEladasi.Value = pt.Netto(nud_UjBruttoEadasi.Value, dtPt_t_tetel.Rows(0)("ÁFA kulcs"))) Then
            nud_UjNettoEladasi.Value = pt.Netto(nud_UjBruttoEadasi.Value, dtPt_t_tetel.Rows(0)("ÁFA kulcs"))
            UjArresSzazalekKiszamitasa()
        End If
        '//////////////////////////////////////////
    End Sub

    Private Sub nud_UjNettobeszerzesi_GotFocus(sender As Object, e As EventArgs) Handles nud_UjNettobeszerzesi.GotFocus
        Dim nud As NumericUpDown
        nud = DirectCast(sender, NumericUpDown)
        nud.Select(0, 100)
    End Sub

    Private Sub nud_UjNettobeszerzesi_ValueChanged(sender As Object, e As EventArgs) Handles nud_UjNettobeszerzesi.ValueChanged
        ' Changing the purchase price keeps the markup and moves both sale prices accordingly.
        EladasiArSzamitasaSzazalekAlapjan()
    End Sub

End Class
