''' <summary>
''' Recomputes the HUF net value of document lines from the exchange rate on their header.
''' </summary>
Module pt_javitas

    Public Sub HibasHufTetelErketekJavitasa_pt_m_bizonylat_tetel()

        Dim cSql As String = ""
        ' Only lines whose HUF value still equals the foreign value are touched, so a rerun skips
        ' lines already fixed. For example, net 100 at rate 390 becomes 39000.
        cSql &= "UPDATE pt_m_bizonylat_tetel SET [Tétel nettó érték HUF] = [Tétel nettó érték] * b.[Árfolyam] " _
              & " FROM pt_m_bizonylat_fej b WHERE pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id] = b.[id] " _
              & " AND b.[Árfolyam] <> 1 AND b.pt_x_bizonylattipus_id=3 AND pt_m_bizonylat_tetel.[Tétel nettó érték HUF] = pt_m_bizonylat_tetel.[Tétel nettó érték] "
        SQL.Sql2Execute(cSql)

    End Sub

End Module
