''' <summary>
''' Declares a class that adds no members or behavior of its own.
''' </summary>
Public Class frm_X_WebtartalomMegjelenitese

End Class
