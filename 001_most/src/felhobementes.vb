''' <summary>
''' Decides whether a cloud backup should run and shows the backup form when it should.
''' FelhobeMentesHaSzukseges checks the enabling setting and refuses databases above
''' nMaxAdatbazisMb. It then compares the current PostgreSQL database size with a stored size and
''' calls MentesElvegzeseMost, which shows the backup form modally. lFelhobeMentesKellMajd is a
''' shared flag that forces a backup whatever the size.
''' </summary>
Module felhobementes

    Public Const nMaxAdatbazisMb As Integer = 150
    Public lFelhobeMentesKellMajd As Boolean = False

    Public Function FelhobeMentesHaSzukseges() As Boolean

        ' Nothing is backed up unless the CALNETO_BEKAPCOLVA setting is non-zero.
        If pt.RegRead_AB("CALNETO_BEKAPCOLVA", 0, False, 0) = 0 Then Return False

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT pg_database_size('" & pt.SQL.PGcon.Database & "')", False, Nothing)


        If IsNothing(dt) Then
            Return False
        End If

        If dt.Rows.Count = 1 Then
            ' pg_database_size returns bytes, so 200,000,000 bytes becomes 190.73 MB after
            ' dividing twice by 1024 and rounding to two places, which is above the 150 MB limit.
            If Math.Round(((pt.Sval(dt.Rows(0).Item(0)) / 1024) / 1024), 2) > nMaxAdatbazisMb Then
                MsgBox("Az adatbázis mérete nagyobb mint a megengedett ezért a felhőbe mentés funkció nem működik.", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If


        Dim nElozoMeretByte As Integer = pt.RegRead_AB("FelhobeMentes_UtolsoMeret", 0, True, 0)

        Dim nDifb As Integer


        nDifb = Math.Abs(nElozoMeretByte - pt.Sval(dt.Rows(0).Item(0)))


        ' The backup runs when the flag is set or the size differs from the stored value. 0 is
        ' then written as the stored size, so the next call compares against 0.
        If lFelhobeMentesKellMajd Or nDifb > 0 Then
            pt.RegWrite_AB("FelhobeMentes_UtolsoMeret", 0, True, 0)
            MentesElvegzeseMost()
            ' True means the backup form was shown, whatever result it closed with.
            Return True
        Else
            Return False

        End If

    End Function


    Public Function MentesElvegzeseMost() As Boolean
        Dim frm As New frm_x_FelhobeMentes
        frm.ShowDialog()
        ' Returns True only when the form closed with DialogResult.OK.
        If frm.DialogResult = DialogResult.OK Then
            Return True
        End If
        Return False
    End Function

End Module
