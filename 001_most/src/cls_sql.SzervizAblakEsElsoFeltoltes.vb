Partial Public Class cls_sql

    ''' <summary>
    ''' A nyitott adatbázis szerviz ablak: amíg az AdatbazisSzervizFut, a Sql2Execute az állapotsorára
    ''' írja a futó utasítást. Az ablak állítja be.
    ''' </summary>
    Public ref_frm_t_AdatbazisSzerviz As frm_t_AdatbazisSzerviz

    ''' <summary>
    ''' Első bejelentkezéskor a frm_X_Dolgozom háttérszálán hozza létre és tölti fel az üres adatbázist.
    ''' </summary>
    Private Sub f_Dolgozz3(ByRef f As frm_X_Dolgozom)
        UresAdatbazisFeltoltese_csinald()
    End Sub

End Class
