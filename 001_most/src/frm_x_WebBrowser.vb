''' <summary>
''' Declares an empty class with no fields, methods or handlers.
''' </summary>
Public Class frm_x_WebBrowser

End Class
