''' <summary>
''' Code 128 barcode images for printed documents (the serial number in the document header), made
''' by pt_vonalkod's encoder.
''' </summary>
Module barcode

    ''' <summary>
    ''' cKodkeszlet "B" forces code set B. The image has one pixel per module and is 40 pixels high;
    ''' drawn in the printer's 1/100 inch units that is a 0.25 mm module and a 1 cm high code. On
    ''' failure pt_vonalkod reports the error and Nothing is returned.
    ''' </summary>
    Function Code128(cSzoveg As String, cKodkeszlet As String) As Image
        ' Start, data, check and stop symbols of 11 modules each, the 2-module end bar of the stop
        ' symbol, and a 10-module quiet zone on both sides.
        Dim nSzelessegPx As Integer = (Len(cSzoveg) + 3) * 11 + 2 + 20
        Return Bc2Code128x(cSzoveg, nSzelessegPx, 40, UCase(cKodkeszlet) = "B")
    End Function
End Module
