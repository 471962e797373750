Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql

''' <summary>
''' Collects the document filing ids of the given incoming invoice headers and opens the
''' attached-files dialog modally for them, passing on whether deleting and adding files are
''' allowed.
''' </summary>
Module pt_bejovoszamlamodul

    Sub BejovoSzamlaFileokMegtekintese(aPt_bejovoszamla_tetel() As Integer,
    Optional lTorlesMegengedett As Boolean = False,
    Optional lFelvitelMegengedett As Boolean = False)

        ' Only a Nothing array returns early; every other array goes into the SQL IN list.
        If IsNothing(aPt_bejovoszamla_tetel) Then Exit Sub

        Dim dtFajlok As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_doku_iktatas_id] FROM pt_bejovoszamla_fej WHERE [id] IN " & pt.SQL.Array2WhereInhez(aPt_bejovoszamla_tetel) & " ", False, Nothing)

        Dim frm_K As New frm_D_Kereses_CsatoltFileok

        frm_K.lTorlesMegengedett = lTorlesMegengedett
        frm_K.lFelvitelMegengedett = lFelvitelMegengedett

        ' Sizing to Rows.Count - 1 gives one slot per returned row, and an empty array when no
        ' header matched.
        ReDim frm_K.aPt_doku_iktatas_id(dtFajlok.Rows.Count - 1)

        For i As Integer = 0 To dtFajlok.Rows.Count - 1
            frm_K.aPt_doku_iktatas_id(i) = pt.Sval(dtFajlok.Rows(i)("pt_doku_iktatas_id"))
        Next

        frm_K.Text = pt_dic.x("Bejövő számla fájlok")

        frm_K.ShowDialog()
        ' ShowDialog does not dispose a form, so it is disposed here once the dialog closes.
        frm_K.Dispose()

    End Sub

End Module
