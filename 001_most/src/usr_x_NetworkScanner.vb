' Reads the operating system's ARP table by running `arp -a` and parsing its text output, so that
' an IP can be mapped to a MAC and a MAC can be checked for presence. ArpReset pings every host of
' a /24 subnet in parallel to fill the ARP cache, which the two lookups then read. The buttons
' connect these steps, with TextBox1 carrying the MAC found by one lookup into the presence check.
Imports System.Net.NetworkInformation
Imports System.Threading.Tasks

Public Class usr_x_NetworkScanner

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The address is fixed, and an empty string comes back when no line matches or when
        ' running arp fails.
        TextBox1.Text = GetMacFromArp("192.168.1.103")
    End Sub
    Private Function GetMacFromArp(ip As String) As String
        Dim macAddress As String = ""
        Try
            Using pProcess As New Process()
                pProcess.StartInfo.FileName = "arp"
                pProcess.StartInfo.Arguments = "-a"
                pProcess.StartInfo.UseShellExecute = False
                pProcess.StartInfo.RedirectStandardOutput = True
                pProcess.StartInfo.CreateNoWindow = True
                pProcess.Start()

                Dim output As String = pProcess.StandardOutput.ReadToEnd()
                pProcess.WaitForExit()

                ' Splitting only on LF can leave a trailing CR on each line, and the Trim before
                ' the column split removes it.
                Dim lines() As String = output.Split(vbLf)

                For Each line As String In lines
                    If line.Contains(ip) Then
                        Dim parts() As String = line.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                        If parts.Length >= 2 Then
                            macAddress = parts(1).ToUpper()
                        End If
                    End If
                Next
            End Using
        Catch
        End Try
        Return macAddress
    End Function

    Private Function IsMacPresent(macToFind As String) As Boolean
        Try
            Using pProcess As New Process()
                pProcess.StartInfo.FileName = "arp"
                pProcess.StartInfo.Arguments = "-a"
                pProcess.StartInfo.UseShellExecute = False
                pProcess.StartInfo.RedirectStandardOutput = True
                pProcess.StartInfo.CreateNoWindow = True
                pProcess.Start()

                Dim output As String = pProcess.StandardOutput.ReadToEnd()
                pProcess.WaitForExit()

                ' Normalizáljuk a bemenetet: csupa nagybetű, kötőjel kötőjellel, ne legyen ':' karakter
                Dim cleanMac As String = macToFind.Trim().ToUpper().Replace(":", "-")

                ' Soronként vizsgáljuk meg a kimenetet
                Dim lines() As String = output.Split(vbLf)
                ' Blank input returns False instead of matching every line. The test is a
                ' substring search on the uppercased line, so a partial MAC also counts as
                ' present.
                For Each line As String In lines
                    ' Ha olyan sor, amely mac-et tartalmazza, nézzük meg benne cleanMac
                    If cleanMac.Length > 0 AndAlso line.ToUpper().Contains(cleanMac) Then
                        Return True
                    End If
                Next

                ' Nem találtuk meg
                Return False
            End Using
        Catch
            ' Hiba esetén inkább false
            Return False
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Concatenating the Boolean shows "True" or "False".
        MsgBox("IsMacPresent=" & IsMacPresent(TextBox1.Text), MsgBoxStyle.OkOnly, Nothing)
    End Sub
    ''' <summary>
    ''' Each ping result is discarded and only the ARP side effect matters. subnetBase must end with
    ''' a dot, because the host number 1 to 254 is appended directly.
    ''' </summary>
    Public Sub ArpReset(Optional subnetBase As String = "192.168.1.", Optional timeoutMs As Integer = 1)
        Dim tasks As New List(Of Task)()

        For i As Integer = 1 To 254
            ' The variable is declared inside the loop, so each lambda captures its own address.
            Dim ip As String = subnetBase & i.ToString()
            tasks.Add(Task.Run(Sub()
                                   Try
                                       Using ping As New Ping()
                                           ' Rövid timeout, nem vagyunk kíváncsi eredményre, csak az ARP cache feltöltésére
                                           ping.Send(ip, timeoutMs)
                                       End Using
                                   Catch
                                       ' Hiba esetén csendben továbblépünk
                                   End Try
                               End Sub))
        Next

        ' This blocks the calling thread until every ping finishes or throws.
        Task.WaitAll(tasks.ToArray())
    End Sub


    Private Sub usr_x_NetworkScanner_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The message appears only after all 254 pings have completed.
        ArpReset()
        MsgBox("Kész arp reset", MsgBoxStyle.OkOnly, Nothing)
    End Sub
End Class
