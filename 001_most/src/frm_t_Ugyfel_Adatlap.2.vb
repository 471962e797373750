Partial Public Class frm_t_Ugyfel_Adatlap
    Inherits System.Windows.Forms.Form

End Class
