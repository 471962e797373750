' Sends one invoice as an electronic invoice through the CreateDocumentNAV service. It builds the
' invoice XML, writes it to the temp folder and prints the same invoice to a PDF there. It reads
' both files back as bytes, together with any attachment files, and posts them using credentials
' and an address taken from settings. When the registry holds a copy folder for the company, the
' service's reply is saved there. The lMukodik flag blocks every send once it is False.
Imports most.DD_ZaltaVan

Public Class cls_EszamlaZaltaVan

    ''' <summary>
    ''' When False, SzamlaKuldeseEszamlakent returns False at once without sending anything.
    ''' </summary>
    Public lMukodik As Boolean = True

    Sub New()
        On Error GoTo hiba
        Exit Sub
hiba:
        lMukodik = False
        MsgBox("Az e-számla kiállításához szükséges szolgáltató nem elérhető. " & Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Public Function SzamlaKuldeseEszamlakent(nPt_m_bizonylat_fej_id As Long, Optional cCimzettEmail As String = "", Optional aCsatoltFileokNevei As String() = Nothing) As Boolean
        ' A számla küldése a megadott emailre (üres cimzettEmailen eredeti)
        If Not Fejlesztes() Then On Error GoTo hiba
        ' Errors are trapped only outside development mode, so in development they propagate to
        ' the caller; a disabled instance falls out with the default False.
        If Not lMukodik Then Exit Function
        Application.UseWaitCursor = True
        Dim cls_Szamla2NavXml = New cls_Szamla2NavXml
        Dim cXML_Szamla As String = cls_Szamla2NavXml.SzamlaKereseXmlben(nPt_m_bizonylat_fej_id, cCimzettEmail)
        ' The parameterless UTF8Encoding writes no byte order mark, so the XML file starts
        ' directly with its content.
        Dim utf8noBOM = New System.Text.UTF8Encoding
        Dim cFileXML As String = Environ("TEMP") & "\pt_most_eszamla_" & nPt_m_bizonylat_fej_id & ".xml"
        Dim cFilePDF As String = Environ("TEMP") & "\pt_most_eszamla_" & nPt_m_bizonylat_fej_id & ".pdf"
        ' Old files for the same invoice id are removed first, so the PDF polling below cannot
        ' pick up an earlier print.
        If IO.File.Exists(cFileXML) Then IO.File.Delete(cFileXML)
        If IO.File.Exists(cFilePDF) Then IO.File.Delete(cFilePDF)
        IO.File.WriteAllText(cFileXML, cXML_Szamla, utf8noBOM)

        EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, Nothing, cFilePDF, False, True, False, False, False, False)

        Dim service As CreateDocumentNAV = New CreateDocumentNAV()
        Dim oHitelesites As System.Net.NetworkCredential = New System.Net.NetworkCredential()
        oHitelesites.Password = EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_txt_Eszamla_KiszolgaloJelszo")
        oHitelesites.UserName = EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_txt_Eszamla_KiszolgaloFelhasznalo")
        service.Url = EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_txt_Eszamla_KiszolgaloCime")

        service.Credentials = oHitelesites
        Dim cByte_Szamla_PDF() As Byte = Nothing
        ' Attachments are sent as two parallel arrays, content and bare file name, with matching
        ' indexes; both stay Nothing when no attachment list is given.
        Dim cByte_Szamla_XML() As Byte = File2ByteArray(cFileXML)
        Dim aByte_Csatolmanyok()() As Byte = Nothing
        Dim aFilenevek As String() = Nothing
        Dim n As Integer

        If Not IsNothing(aCsatoltFileokNevei) Then
            ReDim aByte_Csatolmanyok(UBound(aCsatoltFileokNevei))
            ReDim aFilenevek(UBound(aCsatoltFileokNevei))
            For n = 0 To UBound(aCsatoltFileokNevei)
                aFilenevek(n) = IO.Path.GetFileName(aCsatoltFileokNevei(n))
                aByte_Csatolmanyok(n) = File2ByteArray(aCsatoltFileokNevei(n))
            Next
        End If

        ' The PDF may still be being written, so reading is tried up to five times, one second
        ' apart; if it is still missing or empty after that, the Nothing or empty bytes are sent
        ' anyway.
        For i As Integer = 1 To 5
            cByte_Szamla_PDF = File2ByteArray(cFilePDF)
            If IsNothing(cByte_Szamla_PDF) Then
                Delay(1000)
            Else
                If cByte_Szamla_PDF.Length = 0 Then
                    Delay(1000)
                Else
                    Exit For
                End If
            End If
        Next
        Dim cReply As Byte()
        cReply = service.CreateInvoice(cByte_Szamla_XML, cByte_Szamla_PDF, aByte_Csatolmanyok, aFilenevek)
        Dim cEszamlaMasolatUtvonal As String
        ' The registry key uses the first 8 characters of the company tax number, e.g.
        ' "EszamlaMasolatUtvonal_12345678"; an empty value means no copy is stored.
        cEszamlaMasolatUtvonal = RegRead("EszamlaMasolatUtvonal_" & SLeft(drPt_t_cegadatok("Adószám"), 8), "")
        If cEszamlaMasolatUtvonal <> "" Then
            Dim cFileSpec As String
            cFileSpec = cEszamlaMasolatUtvonal & "\" & PdfFileNeve(nPt_m_bizonylat_fej_id)
            If IO.File.Exists(cFileSpec) Then IO.File.Delete(cFileSpec)
            IO.File.WriteAllBytes(cFileSpec, cReply)
        End If
        Application.UseWaitCursor = False
        Return True

' Any trapped failure ends here and the function returns False after the message, which includes
' the XML path for checking.
hiba:
        Application.UseWaitCursor = False
        HibaUz("Az elektronikus számla kiállítása nem sikerült! Az XML file neve: " & cFileXML, Err.GetException())
    End Function
End Class
