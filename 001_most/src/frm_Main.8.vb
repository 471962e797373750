Imports System.Data.SqlClient
Imports Newtonsoft.Json

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form
End Class
