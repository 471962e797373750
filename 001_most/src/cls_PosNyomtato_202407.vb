Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging

''' <summary>
''' Collects ESC/POS bytes in printCommands and sends them as one raw print job. Nothing reaches the
''' printer until SendToPrinter.
''' </summary>
Public Class cls_PosNyomtato_202407

    Private printerName As String
    Private printCommands As List(Of Byte)
    ''' <summary>
    ''' Set by FontMeret and FontMeret_1, taking 48 columns as the normal-size line width.
    ''' </summary>
    Private nMaxkarakterekSzamaSorban As Integer  '- Fontok adataihoz hozzá adtam ezt az adatot, mely szöveg hosszának számolásánál segíti a programozó munkáját

    Public Enum ImageAlignment
        Left
        Center
        Right
    End Enum

    Public Sub New(ByVal printerName As String)
        Me.printerName = printerName
        Me.printCommands = New List(Of Byte)()

        ' Initialize printer
        Dim initCmd As Byte() = {&H1B, &H40}
        ' ESC @ resets the printer, including the code table, so it must come before the code-page
        ' command below.
        printCommands.AddRange(initCmd)

        'Utf-8 kódolás kikapcsolása: Cp852 (Latin-2) engedélyezése az ékezetes karakterekhez:
        Dim cp852Cmd As Byte() = {&H1B, &H74, &H12}
        ' ESC t 18 must stay in step with the IBM852 encoding in AddText, or accented letters
        ' print as other glyphs.
        printCommands.AddRange(cp852Cmd)
    End Sub

    Public Sub FontStilusDolt(ByVal enable As Boolean)
        Dim command As Byte()
        If enable Then
            command = {&H1B, &H34, &H1} ' Italic ON
        Else
            command = {&H1B, &H34, &H0} ' Italic OFF
        End If
        printCommands.AddRange(command)
    End Sub

    Public Sub FontStilusAlahuzott(ByVal enable As Boolean)
        Dim command As Byte()
        If enable Then
            command = Esc2Bytes("ESC 2D 1") ' Underline ON
        Else
            command = Esc2Bytes("ESC 2D 0") ' Underline OFF
        End If
        printCommands.AddRange(command)
    End Sub

    Public Sub FontStilusKover(ByVal enable As Boolean)
        Dim command As Byte()
        If enable Then
            command = Esc2Bytes("ESC 45 1") ' Bold ON
        Else
            command = Esc2Bytes("ESC 45 0") ' Bold OFF
        End If
        printCommands.AddRange(command)
    End Sub

    ''' <summary>
    ''' This does not reset the GS ! size set by FontMeret.
    ''' </summary>
    Public Sub FontStilusNormal()
        Me.FontStilusKover(False)
        Me.FontStilusAlahuzott(False)
        Me.FontStilusDolt(False)
        Me.FontDuplaSzelesseg(False)
    End Sub
    ''' <summary>
    ''' Same GS ! command as FontMeret, but size 3 only doubles the height (&amp;H01) and size 4
    ''' only quadruples the width (&amp;H30). An unknown size sends normal size and leaves
    ''' nMaxkarakterekSzamaSorban as it was.
    ''' </summary>
    Public Sub FontMeret_1(Optional ByVal size As Integer = 1)
        Dim command As Byte() = {&H1D, &H21, &H0} ' Default size

        Select Case size
            Case 1
                nMaxkarakterekSzamaSorban = 48
                command(2) = &H0
            Case 2
                nMaxkarakterekSzamaSorban = 24
                command(2) = &H10
            Case 3
                nMaxkarakterekSzamaSorban = 16
                command(2) = &H1
            Case 4
                nMaxkarakterekSzamaSorban = 12
                command(2) = &H30
            Case Else
                command(2) = &H0
        End Select

        printCommands.AddRange(command)

    End Sub

    ''' <summary>
    ''' GS ! n: the high nibble is the width multiplier minus one and the low nibble is the height
    ''' multiplier minus one. For example, &amp;H33 is 4x wide and 4x tall, and 48 / 4 gives 12
    ''' columns. An unknown size sends normal size but leaves nMaxkarakterekSzamaSorban unchanged.
    ''' </summary>
    Public Sub FontMeret(Optional ByVal size As Integer = 1)
        Dim command As Byte() = {&H1D, &H21, &H0} ' Default size

        Select Case size
            Case 1
                nMaxkarakterekSzamaSorban = 48
                command(2) = &H0
            Case 2
                nMaxkarakterekSzamaSorban = 24
                command(2) = &H10
            Case 3
                nMaxkarakterekSzamaSorban = 16
                command(2) = &H11
            Case 4
                nMaxkarakterekSzamaSorban = 12
                command(2) = &H33
            Case Else
                command(2) = &H0
        End Select

        printCommands.AddRange(command)

    End Sub

    ''' <summary>
    ''' ESC ! rewrites the whole print-mode byte, so it also clears bold and underline set earlier.
    ''' Set those after this call. command(2) starts at 0, so this sends either &amp;H20 or 0.
    ''' </summary>
    Public Sub FontDuplaSzelesseg(lBe As Boolean)
        Dim command As Byte() = {&H1B, &H21, &H0} ' Default size
        If lBe Then
            command(2) = command(2) Or &H20 ' Set the double width bit
        Else
            command(2) = command(2) And Not &H20 ' Clear the double width bit (for safety)
        End If
        printCommands.AddRange(command)
    End Sub

    ''' <summary>
    ''' The image must be 1 bit per pixel, and any other format throws before any bytes are added.
    ''' Only pure black pixels (R=G=B=0) print.
    ''' </summary>
    Public Sub PrintImage(ByVal filePath As String, ByVal alignment As ImageAlignment)
        Using bmp As New Bitmap(filePath)
            If bmp.PixelFormat <> PixelFormat.Format1bppIndexed Then
                Throw New Exception("The image must be 1-bit black and white.")
            End If

            ' Bytes per row, rounded up. For example, 100 pixels give 13 bytes, with the last 4
            ' bits padded with 0.
            Dim width As Integer = Math.Ceiling(bmp.Width / 8)
            Dim height As Integer = bmp.Height
            Dim widthL As Byte = CByte(width Mod 256)
            Dim widthH As Byte = CByte(Math.Floor(width / 256))

            Dim margin As Integer = 0
            Select Case alignment
                Case ImageAlignment.Center
                    ' 576 is taken as the printable width in dots. For example, 13 bytes is 104
                    ' dots, so the margin is (576 - 104) \ 2 = 236. An image wider than 576 gives
                    ' a negative margin and no margin command.
                    margin = (576 - (width * 8)) \ 2
                Case ImageAlignment.Right
                    margin = 576 - (width * 8)
                Case Else
                    margin = 0
            End Select

            Dim imageData As New List(Of Byte)()

            ' Set margin if needed
            If margin > 0 Then
                ' ESC $ takes the position as low byte then high byte: 236 gives 236, 0, and 300
                ' gives 44, 1.
                Dim marginCmd As Byte() = {&H1B, &H24, CByte(margin Mod 256), CByte(Math.Floor(margin / 256))}
                imageData.AddRange(marginCmd)
            End If

            ' Add raster image command
            Dim rasterCmd As Byte() = {&H1D, &H76, &H30, &H0, widthL, widthH, CByte(height Mod 256), CByte(Math.Floor(height / 256))}
            ' GS v 0 with mode 0 (normal scale), followed by the width in bytes and the height in
            ' dots, each low byte first. Exactly width × height data bytes must follow.
            imageData.AddRange(rasterCmd)

            ' Add image data
            For y = 0 To bmp.Height - 1
                For x As Integer = 0 To width - 1
                    Dim byteValue As Byte = 0
                    For bit = 0 To 7
                        If x * 8 + bit < bmp.Width Then
                            Dim pixelColor As Color = bmp.GetPixel(x * 8 + bit, y)
                            If pixelColor.R = 0 AndAlso pixelColor.G = 0 AndAlso pixelColor.B = 0 Then
                                ' The leftmost pixel of each group of 8 goes in the highest bit.
                                byteValue = byteValue Or CByte(1 << (7 - bit))
                            End If
                        End If
                    Next
                    imageData.Add(byteValue)
                Next
            Next

            ' Append image data to the print commands
            printCommands.AddRange(imageData)
        End Using
    End Sub

    ''' <summary>
    ''' Same raster output as PrintImage, but with no ESC $ position command.
    ''' </summary>
    Public Sub PrintImage_IgazitasNelkul(ByVal filePath As String)

        Using bmp As New Bitmap(filePath)
            If bmp.PixelFormat <> PixelFormat.Format1bppIndexed Then
                Throw New Exception("The image must be 1-bit black and white.")
            End If

            Dim width As Integer = Math.Ceiling(bmp.Width / 8)
            Dim height As Integer = bmp.Height
            Dim widthL As Byte = CByte(width Mod 256)
            Dim widthH As Byte = CByte(Math.Floor(width / 256))

            Dim imageData As New List(Of Byte)()

            ' Add raster image command
            Dim rasterCmd As Byte() = {&H1D, &H76, &H30, &H0, widthL, widthH, CByte(height Mod 256), CByte(Math.Floor(height / 256))}
            imageData.AddRange(rasterCmd)

            ' Add image data
            For y = 0 To bmp.Height - 1
                For x As Integer = 0 To width - 1
                    Dim byteValue As Byte = 0
                    For bit = 0 To 7
                        If x * 8 + bit < bmp.Width Then
                            Dim pixelColor As Color = bmp.GetPixel(x * 8 + bit, y)
                            If pixelColor.R = 0 AndAlso pixelColor.G = 0 AndAlso pixelColor.B = 0 Then
                                byteValue = byteValue Or CByte(1 << (7 - bit))
                            End If
                        End If
                    Next
                    imageData.Add(byteValue)
                Next
            Next

            ' Append image data to the print commands
            printCommands.AddRange(imageData)
        End Using

    End Sub


    ''' <summary>
    ''' Tokens are separated by single spaces. "ESC" gives &amp;H1B, a single letter gives its ASCII
    ''' code, and anything else is parsed as hex, so "ESC a 1" gives 1B 61 01. Write hex A–F with
    ''' two digits ("0A"), because a lone letter becomes ASCII.
    ''' </summary>
    Public Function Esc2Bytes(ByVal escSequence As String) As Byte()
        Dim tokens As String() = escSequence.Split(New Char() {" "c})
        Dim byteList As New List(Of Byte)()

        For Each token As String In tokens
            If token = "ESC" Then
                ' This token represents the ESC character
                byteList.Add(&H1B) ' Add ESC character
            ElseIf token.Length = 1 AndAlso Char.IsLetter(token(0)) Then
                ' This token represents a single ASCII character command (for text commands)
                byteList.Add(Convert.ToByte(token(0)))
            Else
                ' This token represents a single byte value in hexadecimal format
                byteList.Add(Convert.ToByte(token, 16)) ' Add byte value from the token
            End If
        Next

        Return byteList.ToArray()
    End Function

    Public Sub SzovegBalraIgazit()
        Dim command() As Byte = Esc2Bytes("ESC a 0")
        Me.printCommands.AddRange(command)
    End Sub

    Public Sub SzovegKozepreIgazit()
        Dim command() As Byte = Esc2Bytes("ESC a 1")
        Me.printCommands.AddRange(command)
    End Sub

    Public Sub SzovegJobbraIgazit()
        Dim command() As Byte = Esc2Bytes("ESC a 2")
        Me.printCommands.AddRange(command)
    End Sub

    Public Sub AddText(ByVal text As String)

        ' Convert text to bytes using CP852 encoding
        Dim cp852Bytes As Byte() = System.Text.Encoding.GetEncoding("IBM852").GetBytes(text)
        ' Characters missing from code page 852 are replaced with "?".
        Me.printCommands.AddRange(cp852Bytes)

    End Sub

    ''' <summary>
    ''' Prints CODE39 (GS k m=4) with a height of 75 dots (&amp;H4B), module width 2 and
    ''' human-readable text below (GS H 2).
    ''' </summary>
    Public Sub AddBarcode(ByVal data As String)
        ' Set barcode height
        Dim initCommand As Byte() = {&H1D, &H68, &H4B}
        printCommands.AddRange(initCommand)

        ' Set barcode width
        Dim setHeightCommand As Byte() = {&H1D, &H77, &H2}
        printCommands.AddRange(setHeightCommand)

        ' Set barcode text position
        Dim setPositionCommand As Byte() = {&H1D, &H48, &H2}
        printCommands.AddRange(setPositionCommand)

        ' Convert barcode data to bytes using ASCII encoding
        Dim dataBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(data)

        ' Set barcode data
        Dim dataLength As Integer = dataBytes.Length
        ' Holds 3 header bytes, the data and a NUL terminator, so "123" gives 1D 6B 04 31 32 33 00
        ' (dataLength + 4 bytes). Non-ASCII characters have already become "?".
        Dim barcodeCommand(dataLength + 3) As Byte

        ' Barcode command structure:
        ' GS k m [n d1 ... dn] (1D 6B 4 .....)
        ' GS k: Barcode command (you can change this based on your barcode type)
        ' m: Barcode type (you can change this based on your barcode type)
        ' [n d1 ... dn]: Barcode data

        barcodeCommand(0) = &H1D
        barcodeCommand(1) = &H6B
        barcodeCommand(2) = &H4 ' Barcode type (in this case, CODE39 is used)
        Array.Copy(dataBytes, 0, barcodeCommand, 3, dataLength)
        barcodeCommand(barcodeCommand.Length - 1) = &H0 ' End of barcode data

        printCommands.AddRange(barcodeCommand)

    End Sub

    Public Sub CutPaper()
        ' Add cut paper command
        Dim cutCmd As Byte() = {&H1D, &H56, &H41, &H0}
        ' GS V 65 n feeds the paper to the cutting position plus n and then cuts. Here n is 0.
        printCommands.AddRange(cutCmd)
    End Sub

    Public Sub SendToPrinter(Optional lCut As Boolean = True)

        If lCut = True Then
            Me.CutPaper()
        End If

        SendEscPosCommand(printCommands.ToArray())
        ' The buffer is cleared after every send, so the reset and code-page bytes from the
        ' constructor go out only with the first job. Later jobs rely on the printer keeping that
        ' state.
        printCommands.Clear()

    End Sub

    Private Sub SendEscPosCommand(ByVal command As Byte())
        RawPrinterHelper202407.SendBytesToPrinter(Me.printerName, command, command.Length)
    End Sub

    ''' <summary>
    ''' The box-drawing characters ─ and ═ exist in code page 852 as single bytes, and other
    ''' characters are repeated as given. The width is fixed at 48 whatever font size is set, and
    ''' FontStilusNormal does not reset the GS ! size.
    ''' </summary>
    Public Sub Vonal(Optional ByVal lineChar As Char = "-"c)
        Me.FontStilusNormal()

        ' Convert to a horizontal line character if it's not already one
        Select Case lineChar
            Case "-"c
                lineChar = "─"c
            Case "="c
                lineChar = "═"c
        End Select

        ' Total width is 48 characters
        Dim line As String = New String(lineChar, 48)

        ' Add the line to text
        Me.AddText($"{line}{vbNewLine}")

    End Sub

    Public Sub AddNewLine()
        ' Add line feed command
        Dim newLine As Byte() = {&HA}
        ' LF prints the buffered line and feeds one line.
        printCommands.AddRange(newLine)
    End Sub

End Class

''' <summary>
''' Sends a byte array to a Windows printer as one RAW spooler job, so ESC/POS bytes reach the
''' device unchanged.
''' </summary>
Public Class RawPrinterHelper202407
    ' Structure and API declarions: 
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Structure DOCINFOA
        <MarshalAs(UnmanagedType.LPStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPStr)> Public pDataType As String
    End Structure

    <DllImport("winspool.Drv", EntryPoint:="OpenPrinterA", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function OpenPrinter(ByVal szPrinter As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterA", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Int32, ByVal pDocInfo As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="WritePrinter", SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Int32, ByRef dwWritten As Int32) As Boolean
    End Function

    ' SendBytesToPrinter()  
    ' When the function is given a printer name and an array of  
    ' bytes, the function sends those bytes to the print queue.  
    ' Returns True on success or False on failure.  
    Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As Byte(), ByVal dwCount As Int32) As Boolean
        ' Mono (Linux) has no spooler API: the job goes to CUPS as a raw job.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return RawPrinterHelper.CupsRaw(szPrinterName, pBytes, dwCount)
        Dim hPrinter As IntPtr = System.IntPtr.Zero
        ' The printer handle.  
        Dim di As New DOCINFOA()
        ' Describes your document (name, port, data type).  
        Dim dwWritten As Int32
        Dim bSuccess As Boolean = False
        ' Your success code.  
        ' Set up the DOCINFO structure.  
        With di
            .pDocName = "RAW Document"
            ' The "RAW" data type tells the spooler not to render the bytes.
            .pDataType = "RAW"
        End With
        ' Assume failure unless you specifically succeed.  
        Dim dwCountAsIntPtr As IntPtr = System.IntPtr.Zero
        Dim pUnmanagedBytes As IntPtr = System.IntPtr.Zero

        Try
            ' dwCountAsIntPtr holds the marshalled DOCINFOA passed to StartDocPrinter at level 1.
            dwCountAsIntPtr = Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(di))
            Marshal.StructureToPtr(di, dwCountAsIntPtr, False)

            ' Open the printer.  
            If OpenPrinter(szPrinterName.Normalize(), hPrinter, IntPtr.Zero) Then

                ' Start a document.  
                If StartDocPrinter(hPrinter, 1, dwCountAsIntPtr) Then

                    ' Start a page.  
                    If StartPagePrinter(hPrinter) Then

                        ' Write your printer-specific bytes to the printer.  
                        pUnmanagedBytes = Marshal.AllocCoTaskMem(dwCount)
                        System.Runtime.InteropServices.Marshal.Copy(pBytes, 0, pUnmanagedBytes, dwCount)
                        ' bSuccess is True only when WritePrinter succeeds. Any exception is
                        ' reported to the user and leaves it False.
                        bSuccess = WritePrinter(hPrinter, pUnmanagedBytes, dwCount, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If

                    ' End the document.  
                    EndDocPrinter(hPrinter)
                End If

                ClosePrinter(hPrinter)
                hPrinter = System.IntPtr.Zero
            End If
        Catch ex As Exception
            HibaUz("Nyomtatás a POS nyomtatóra nem sikerült: " & szPrinterName, ex, False, True, False, "")
        Finally
            ' Both unmanaged buffers are freed in Finally, so they are released on every path.
            If pUnmanagedBytes <> System.IntPtr.Zero Then
                Marshal.FreeCoTaskMem(pUnmanagedBytes)
            End If
            If dwCountAsIntPtr <> System.IntPtr.Zero Then
                Marshal.FreeCoTaskMem(dwCountAsIntPtr)
            End If
            If hPrinter <> System.IntPtr.Zero Then
                ClosePrinter(hPrinter)
            End If
        End Try
        Return bSuccess
        ' SendBytesToPrinter()  
    End Function
End Class
