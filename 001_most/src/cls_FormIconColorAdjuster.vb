' Recolors a form's icon into a flat silhouette in the system caption text colour. AdjustIconColor
' turns the current icon into a bitmap, paints each visible pixel that colour and each other pixel
' transparent, then hands the result to BitmapToIcon, which builds an icon through an unmanaged
' handle and frees that handle afterwards.
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web
Public Class cls_FormIconColorAdjuster
    Private form As Form

    Public Sub New(form As Form)
        Me.form = form
    End Sub

    Public Sub AdjustIconColor()
        Try
            ' Get the form's icon
            Dim originalIcon As Icon = form.Icon

            ' Create a new icon with a color similar to the system default caption text
            Dim newIconColor As Color = SystemColors.ActiveCaptionText
            Dim iconBitmap As Bitmap = IconToBitmap(originalIcon)
            Dim newIconBitmap As New Bitmap(iconBitmap.Width, iconBitmap.Height, Imaging.PixelFormat.Format32bppArgb)

            For y As Integer = 0 To iconBitmap.Height - 1
                For x As Integer = 0 To iconBitmap.Width - 1
                    ' Any alpha above zero counts as visible: a pixel with alpha 10 becomes a full
                    ' ActiveCaptionText pixel, so soft or anti-aliased edges turn solid.
                    If iconBitmap.GetPixel(x, y).A > 0 Then
                        newIconBitmap.SetPixel(x, y, newIconColor)
                    Else
                        newIconBitmap.SetPixel(x, y, Color.FromArgb(0, 0, 0, 0))
                    End If
                Next
            Next

            form.Icon = BitmapToIcon(newIconBitmap)
            iconBitmap.Dispose()
            newIconBitmap.Dispose()
        Catch ex As Exception
            ' Errors from any step above end up here and are reported to the user in a message box
            ' instead of being rethrown.
            MessageBox.Show("Hiba történt az ikon színének módosítása közben: " & ex.Message)
        End Try
    End Sub

    Private Function IconToBitmap(icon As Icon) As Bitmap
        Return icon.ToBitmap()
    End Function

    Private Function BitmapToIcon(bitmap As Bitmap) As Icon
        ' GetHicon allocates an unmanaged icon handle, which the Finally block releases with
        ' DestroyIcon even when FromHandle or Clone throws.
        Dim hIcon As IntPtr = bitmap.GetHicon()
        Try
            Using tempIcon As Icon = Icon.FromHandle(hIcon)
                Return CType(tempIcon.Clone(), Icon)
            End Using
        Finally
            ' Mono (Linux) has no user32: the call would throw there.
            If Environment.OSVersion.Platform <> PlatformID.Unix Then DestroyIcon(hIcon)
        End Try
    End Function

    Private Declare Function DestroyIcon Lib "user32.dll" (hIcon As IntPtr) As Boolean
End Class
