''' <summary>
''' Starts a bank-card terminal payment for an amount, currency and transaction identifier on one of
''' two terminal types. The constructor packs the four arguments into sFizetesiParameter. Fizetes
''' hands that structure to the payment form and turns the dialog outcome into True or False.
''' </summary>
Public Class cls_x_fizetes_bankkartyaval

    Public Enum ePosTerminalTipusok
        myPos
        OTP
    End Enum

    Private sFizetesiParameter As sFizetesiParameterek

    Public Structure sFizetesiParameterek
        Public ePosTerminalTipus As ePosTerminalTipusok
        Public nOsszeg As Double
        Public cPenznem As String
        Public cTranzakcioAzonosito As String
    End Structure

    Public Sub New(ePosTerminalTipus As ePosTerminalTipusok, nOsszeg As Double, cPenznem As String, cTranzakcioAzonosito As String)
        sFizetesiParameter.cPenznem = cPenznem
        sFizetesiParameter.cTranzakcioAzonosito = cTranzakcioAzonosito
        sFizetesiParameter.ePosTerminalTipus = ePosTerminalTipus
        sFizetesiParameter.nOsszeg = nOsszeg
    End Sub

    Public Function Fizetes() As Boolean

        Dim frm As New frm_x_fizetes_bankkartyaval(sFizetesiParameter)
        frm.Text = pt.t2("Fizetés bankkártya terminálon")
        ' Returns True only when pt.ShowForm returns DialogResult.OK; any other result, such as
        ' Cancel, gives False.
        If pt.ShowForm(frm, pt.frm_Main_ref.ToolTip1, pt.frm_Main_ref, Nothing, True, True) = DialogResult.OK Then
            Return True
        End If
        Return False
    End Function

End Class
