' Opens the named printer through RawPrinterHelper when constructed, sends text with Nyomtat, and
' releases it with Vege, which callers run after their last Nyomtat.
Imports System.Drawing.Printing

Public Class cls_RawPrinting

    Private cPosNyomtatoNeve As String
    Private pHlp As RawPrinterHelper

    Public Sub New(cPosNyomtatoNeve_ As String)
        cPosNyomtatoNeve = cPosNyomtatoNeve_
        pHlp = New RawPrinterHelper()
        ' Construction fails with error 1 if the printer cannot be opened.
        If Not pHlp.OpenPrint(cPosNyomtatoNeve) Then
            Err.Raise(1, Nothing, "Nyomtató nyitása nem sikerült.")
        End If
    End Sub

    Public Sub Nyomtat(cSzoveg As String)
        pHlp.SendStringToPrinter(cPosNyomtatoNeve, cSzoveg)
    End Sub

    Public Sub Vege()
        pHlp.ClosePrint()
    End Sub


End Class
