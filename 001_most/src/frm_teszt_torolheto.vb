''' <summary>
''' Holds no code: the class body declares no fields, methods or event handlers.
''' </summary>
Public Class frm_teszt_torolheto

End Class
