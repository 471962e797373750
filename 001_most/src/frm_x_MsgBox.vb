''' <summary>
''' Declares an empty public class with no members or handlers of its own.
''' </summary>
Public Class frm_x_MsgBox

End Class
