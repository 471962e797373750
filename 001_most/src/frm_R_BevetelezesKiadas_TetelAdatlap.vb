''' <summary>
''' Declares a public class that adds no members or behavior here.
''' </summary>
Public Class frm_R_BevetelezesKiadas_TetelAdatlap
End Class
