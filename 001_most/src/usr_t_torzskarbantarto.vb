''' <summary>
''' Builds a SELECT from the k_mind input descriptors and loads it into Usr_datagridview1. Columns
''' are bracketed names of elements that are neither hidden nor KerdesSzoveges. If any element
''' allows languages, the five language columns are added once, and the trailing comma is then
''' trimmed. The WHERE joins a [Módosítva]=FALSE filter, taken from k_mind(0), with
''' cSqlTableName_Where using AND. So k_mind must hold at least one element first. Two view names
''' are mapped to their item tables for the grid, and one table also triggers a frm_Main button
''' update.
''' </summary>
Public Class usr_t_torzskarbantarto

    Dim k_mind() As frm_t_Torzskarbantarto.FormInputElem

    Dim cSqlTableName_Where As String
    Dim cSqlTableName As String

    Private Sub usr_t_torzskarbantarto_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub Fillgrid()
        Dim c_sql As String = ""
        Dim n As Integer
        Dim lVanJohetnyelv As Boolean = False
        c_sql += "SELECT "
        For n = 0 To k_mind.Count - 1
            If Not k_mind(n).lElrejteniGridben And Not k_mind(n).cKontroll = FormInputTipus.KerdesSzoveges Then
                c_sql += "[" & k_mind(n).cText & "],"
            End If
            If k_mind(n).lNyelvekEngedve Then lVanJohetnyelv = True
            ' Language columns are added once, when the loop reaches the last element.
            If n = k_mind.Count - 1 Then
                If lVanJohetnyelv Then c_sql += "[ENG],[GER],[ITA],[ROM],[SLK],"
            End If
        Next
        c_sql = SLeft(c_sql, c_sql.Length - 1) & " "

        Dim c_Where As String = ""
        If k_mind(0).lModositasEsetenUjRekordotHozzonletre Then c_Where = "[Módosítva]=FALSE "
        If cSqlTableName_Where <> "" Then c_Where += IIf(c_Where = "", "", " AND ") & cSqlTableName_Where & " "
        If c_Where <> "" Then c_Where = "WHERE " & c_Where
        c_sql += "FROM " & cSqlTableName & " " & c_Where & " "

        Dim cTetelTabla As String = ""
        Select Case cSqlTableName
            Case "pt_v_t_tetel"
                cTetelTabla = "pt_t_tetel"
            Case "pt_v_t_ugyfel"
                cTetelTabla = "pt_t_ugyfel"
        End Select
        Usr_datagridview1.Adatfeltoltes(c_sql, Nothing, cTetelTabla, Nothing, Nothing, "", "", "", "", False)

        If cSqlTableName = "pt_v_t_bizonylat_tombok" Then
            frm_Main.NemAktivBizonylattipusokGombjainakKikapcsolasa()
        End If
    End Sub


End Class
