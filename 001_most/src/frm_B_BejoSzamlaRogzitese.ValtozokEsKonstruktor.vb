' Holds the form's state fields, builds its designer controls in the constructor, and releases its
' component container on disposal.
Imports System.Xml, System.Xml.XPath
Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim nPt_bejovoszamla_fej_id As Integer = 0
    Public _nPt_t_ugyfel_id As Integer = 0
    Public _nBruttoErtek As Single = 0
    Public _cEredetiSzamlaSorszama As String = ""
    Public _cEredetiSzamlaPenzneme As String = ""

    Dim lBelsoSorszamAutomata As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from a finalizer, and only
            ' if any exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
