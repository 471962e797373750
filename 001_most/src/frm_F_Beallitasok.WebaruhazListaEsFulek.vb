Partial Public Class frm_F_Beallitasok

    ''' <summary>
    ''' Az UNAS webáruházak (pt_t_webaruhaz) listája a Webáruház fülön; a belépési jelszó és kulcs nem
    ''' látszik. Az utolsó (id) oszlopot a Sql2Datagrid elrejti.
    ''' </summary>
    Private Sub WebaruhazakFeltoltese()
        pt.Sql2Datagrid("SELECT [Webáruház elnevezése],[UNAS Username],[UNAS ShopId],[Induló dátum],[Alapértelmezett],[id] FROM pt_t_webaruhaz ORDER BY [Webáruház elnevezése]", grd_Webaruhazak)
    End Sub

    ''' <summary>
    ''' A fülek csoportjai ne lógjanak túl a fülön (kisebb képernyőn a lap görgethető): a túl széles
    ''' csoport a fül jobb széléig keskenyedik.
    ''' </summary>
    Private Sub AdjustGroupBoxesInTabs()
        For Each tp As TabPage In TabControl1.TabPages
            tp.AutoScroll = True
            For Each gb As GroupBox In tp.Controls.OfType(Of GroupBox)()
                Dim nMaxSzelesseg As Integer = tp.ClientSize.Width - gb.Left - 8
                If gb.Width > nMaxSzelesseg AndAlso nMaxSzelesseg > 100 Then gb.Width = nMaxSzelesseg
            Next
        Next
    End Sub

End Class
