' vonalkod: helyettesíti a gyártó vonalkód-rajzoló dll-jét (vonalkod.Barcode, vonalkod.TYPE).
' A kódolást és a rajzolást a ZXing.Net csomag végzi; a kép alján ott a kód olvasható szövege is.
Imports ZXing
Imports ZXing.Common
Imports ZXing.OneD

Public Enum [TYPE]
    EAN13
    EAN8
    CODE128_AUTO
    CODE128_B
End Enum

Public Class Barcode
    ''' <summary>Az utolsó Encode által rajzolt kép.</summary>
    Public ReadOnly Property EncodedImage As Drawing.Image

    ''' <summary>Megrajzolja a szöveg vonalkódját a megadott pixelméretben; hibás tartalomnál kivételt dob.</summary>
    Public Function Encode(tipus As [TYPE], cSzoveg As String, nSzelesseg As Integer, nMagassag As Integer) As Drawing.Image
        Dim opciok As EncodingOptions
        Dim formatum As BarcodeFormat
        Select Case tipus
            Case [TYPE].EAN13
                formatum = BarcodeFormat.EAN_13
                opciok = New EncodingOptions()
            Case [TYPE].EAN8
                formatum = BarcodeFormat.EAN_8
                opciok = New EncodingOptions()
            Case Else
                formatum = BarcodeFormat.CODE_128
                opciok = New Code128EncodingOptions() With {.ForceCodesetB = (tipus = [TYPE].CODE128_B)}
        End Select
        opciok.Width = nSzelesseg
        opciok.Height = nMagassag
        Dim iro As New BarcodeWriter() With {.Format = formatum, .Options = opciok}
        _EncodedImage = iro.Write(cSzoveg)
        Return _EncodedImage
    End Function
End Class
