' Builds the form through the designer's InitializeComponent, holds its load flag, a set of
' integers, a combo box and string and Boolean state fields, and releases designer components when
' disposed.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public lLoaded As Boolean = False
    Private lTuraKocsinFut As Boolean = False

    ''' <summary>
    ''' A HashSet ignores duplicate adds, so each integer is stored once.
    ''' </summary>
    Private feltoltottTabok As New HashSet(Of Integer)

    Friend cmb_DatumMezoAlapjan_HUN As New ComboBox
    Private cEW As String = ""
    Private lVanJogaModositas As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form still disposes if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
