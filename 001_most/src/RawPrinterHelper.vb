Imports System.Runtime.InteropServices

''' <summary>
''' Sends text to a printer queue as one RAW (unrendered) job, e.g. ESC/POS receipt codes:
''' OpenPrint starts the job, SendStringToPrinter adds text, ClosePrint ends it. On Windows the job
''' goes through the spooler (winspool declarations of RawPrinterHelper202407); under Mono (Linux)
''' it is collected and handed to CUPS with "lp -d PRINTER -o raw" at ClosePrint.
''' </summary>
Public Class RawPrinterHelper

    Private hPrinter As IntPtr = IntPtr.Zero
    Private cNyomtato As String = ""
    Private oPuffer As IO.MemoryStream = Nothing

    ''' <summary>
    ''' Text is sent in the ANSI code page of a Hungarian Windows (1250), as the spooler path did.
    ''' </summary>
    Private Shared Function Kodolas() As System.Text.Encoding
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return System.Text.Encoding.GetEncoding(1250)
        Return System.Text.Encoding.Default
    End Function

    ''' <summary>
    ''' False when the printer queue does not exist or cannot be opened.
    ''' </summary>
    Public Function OpenPrint(cNyomtatoNeve As String) As Boolean
        cNyomtato = cNyomtatoNeve
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Try
                If Futtat("lpstat", "-p " & Idezett(cNyomtatoNeve), Nothing) <> 0 Then Return False
            Catch ex As Exception
                Return False
            End Try
            oPuffer = New IO.MemoryStream
            Return True
        End If

        If Not RawPrinterHelper202407.OpenPrinter(cNyomtatoNeve.Normalize(), hPrinter, IntPtr.Zero) Then Return False
        Dim di As New RawPrinterHelper202407.DOCINFOA
        di.pDocName = "RAW Document"
        di.pDataType = "RAW"
        Dim pDi As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(di))
        Try
            Marshal.StructureToPtr(di, pDi, False)
            If RawPrinterHelper202407.StartDocPrinter(hPrinter, 1, pDi) AndAlso RawPrinterHelper202407.StartPagePrinter(hPrinter) Then Return True
        Finally
            Marshal.FreeCoTaskMem(pDi)
        End Try
        RawPrinterHelper202407.ClosePrinter(hPrinter)
        hPrinter = IntPtr.Zero
        Return False
    End Function

    Public Sub SendStringToPrinter(cNyomtatoNeve As String, cSzoveg As String)
        Dim aBajtok As Byte() = Kodolas().GetBytes(cSzoveg)
        If Not IsNothing(oPuffer) Then
            oPuffer.Write(aBajtok, 0, aBajtok.Length)
            Exit Sub
        End If
        If hPrinter = IntPtr.Zero Then Err.Raise(1, , "Nincs megnyitott nyomtatási feladat: " & cNyomtatoNeve)
        Dim pBajtok As IntPtr = Marshal.AllocCoTaskMem(aBajtok.Length)
        Try
            Marshal.Copy(aBajtok, 0, pBajtok, aBajtok.Length)
            Dim nKiirva As Integer
            If Not RawPrinterHelper202407.WritePrinter(hPrinter, pBajtok, aBajtok.Length, nKiirva) Then Err.Raise(1, , "Nyomtatóra írás nem sikerült: " & cNyomtatoNeve)
        Finally
            Marshal.FreeCoTaskMem(pBajtok)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the job. Under Linux this is when the collected bytes reach CUPS; a refused job raises.
    ''' </summary>
    Public Sub ClosePrint()
        If Not IsNothing(oPuffer) Then
            Dim aBajtok As Byte() = oPuffer.ToArray()
            oPuffer = Nothing
            If Not CupsRaw(cNyomtato, aBajtok, aBajtok.Length) Then Err.Raise(1, , "A nyomtatási feladatot a CUPS nem fogadta: " & cNyomtato)
            Exit Sub
        End If
        If hPrinter = IntPtr.Zero Then Exit Sub
        RawPrinterHelper202407.EndPagePrinter(hPrinter)
        RawPrinterHelper202407.EndDocPrinter(hPrinter)
        RawPrinterHelper202407.ClosePrinter(hPrinter)
        hPrinter = IntPtr.Zero
    End Sub

    ''' <summary>
    ''' One RAW job through CUPS: "lp -d PRINTER -o raw" reading the bytes from its standard input.
    ''' </summary>
    Public Shared Function CupsRaw(cNyomtatoNeve As String, aBajtok As Byte(), nDb As Integer) As Boolean
        Try
            Return Futtat("lp", "-d " & Idezett(cNyomtatoNeve) & " -o raw", aBajtok, nDb) = 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function Futtat(cProgram As String, cParameterek As String, aBemenet As Byte(), Optional nDb As Integer = -1) As Integer
        Dim psi As New ProcessStartInfo(cProgram, cParameterek)
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Using p As Process = Process.Start(psi)
            If Not IsNothing(aBemenet) Then p.StandardInput.BaseStream.Write(aBemenet, 0, If(nDb < 0, aBemenet.Length, nDb))
            p.StandardInput.Close()
            p.StandardOutput.ReadToEnd()
            p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Private Shared Function Idezett(cSzoveg As String) As String
        Return """" & Replace(cSzoveg, """", "\""") & """"
    End Function
End Class
