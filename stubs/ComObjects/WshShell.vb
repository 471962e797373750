' WScript.Shell: helyettesíti a Windows Script Host Shell COM-objektumát, amelyet a
' pt.Shortcut_Letrehoz a CreateObject-tel hoz létre (CreateShortcut → WshShortcut). COM itt nincs:
' a CreateObject a ProgId alapján ezt az osztályt példányosítja. A Save egy kis, .desktop
' formátumú (Desktop Entry) szöveges hivatkozásfájlt ír a megadott útvonalra.
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("WScript.Shell")>
Public Class WshShell
    ''' <summary>Megnyitja a hivatkozást; létező fájl esetén annak adataival.</summary>
    Public Function CreateShortcut(PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

<ComVisible(True)>
Public Class WshShortcut
    Private ReadOnly cFajl As String
    Public Property TargetPath As String = ""
    Public Property Description As String = ""
    Public Property WorkingDirectory As String = ""
    ''' <summary>1 = normál, 3 = teljes méret, 7 = kis méret (a Windows hivatkozás ablakstílusa).</summary>
    Public Property WindowStyle As Integer = 1
    Public Property IconLocation As String = ""

    Friend Sub New(cHivatkozasFajl As String)
        cFajl = cHivatkozasFajl
        If Not IO.File.Exists(cFajl) Then Exit Sub
        For Each cSor In IO.File.ReadAllLines(cFajl)
            Dim n = cSor.IndexOf("="c)
            If n < 0 Then Continue For
            Dim cErtek = cSor.Substring(n + 1)
            Select Case cSor.Substring(0, n)
                Case "Exec" : TargetPath = cErtek.Trim(""""c)
                Case "Comment" : Description = cErtek
                Case "Path" : WorkingDirectory = cErtek
                Case "Icon" : IconLocation = cErtek
                Case "X-WindowStyle" : WindowStyle = CInt(Val(cErtek))
            End Select
        Next
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(cFajl, {
            "[Desktop Entry]",
            "Type=Application",
            "Name=" & IO.Path.GetFileNameWithoutExtension(cFajl),
            "Comment=" & Description,
            "Exec=""" & TargetPath & """",
            "Path=" & WorkingDirectory,
            "Icon=" & IconLocation,
            "X-WindowStyle=" & WindowStyle})
    End Sub
End Class
