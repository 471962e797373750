''' <summary>
''' Message box form class; this part declares no members.
''' </summary>
Public Class frm_x_MsgBox_SzovegesNaploval

End Class
