''' <summary>
''' Looks up the customer's email by id and opens the helpdesk ticket search for that address in the
''' default browser, or warns when the address is empty.
''' </summary>
Module pt_HeskHelpdesk

  Public Sub UgyfelHibaJegyeketMutat(nPt_t_ugyfel_id As Integer)

    Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT pt_t_ugyfel.[Email] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id)
    If pt.Strim(dt1.Rows(0).Item("Email"), "") = "" Then
      pt_MsgBox.MsgBox("Az ügyfél email címe üres.", MsgBoxStyle.Exclamation)
    Else
      Dim s_q As String = pt.Strim(dt1.Rows(0).Item("Email"), "")
      ' The address is escaped so characters such as + or @ reach the search query intact.
      Dim url As String = "http://support.example/admin/find_tickets.php?q=" & Uri.EscapeDataString(s_q) & "&what=email&category=0&owner=0&dt=&s_my=1&s_ot=1&s_un=1&limit=9999&more2=0&asc=0&sort=lastchange"
      Process.Start(url)
    End If

  End Sub

End Module
