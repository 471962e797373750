' OpenPop: helyettesíti az OpenPop.NET POP3-kliens könyvtárat (OpenPop.Pop3, OpenPop.Mime) a program
' által hívott tagokkal. A POP3-forgalmat a MailKit, a levelek bontását a MimeKit végzi.
' Az üzenetek sorszáma OpenPop módjára 1-től indul (a MailKit 0-tól számol).
Imports System.IO
Imports MimeKit

Namespace Pop3
    Public Class Pop3Client
        Implements IDisposable
        Private ReadOnly kliens As New MailKit.Net.Pop3.Pop3Client()

        Public Sub Connect(cSzerver As String, nPort As Integer, lSsl As Boolean)
            kliens.Connect(cSzerver, nPort, lSsl)
        End Sub
        Public Sub Authenticate(cFelhasznalo As String, cJelszo As String)
            kliens.Authenticate(cFelhasznalo, cJelszo)
        End Sub
        Public Function GetMessageCount() As Integer
            Return kliens.GetMessageCount()
        End Function
        ''' <summary>Az n. (1-től számolt) üzenet nyers bájtjai.</summary>
        Public Function GetMessageAsBytes(n As Integer) As Byte()
            Using s As Stream = kliens.GetStream(n - 1), ms As New MemoryStream()
                s.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function
        Public Function GetMessage(n As Integer, Optional config As Object = Nothing) As Mime.Message
            Return New Mime.Message(GetMessageAsBytes(n))
        End Function
        ''' <summary>Törlésre jelöli az n. üzenetet; a törlés a Disconnect-kor (QUIT) történik meg.</summary>
        Public Sub DeleteMessage(n As Integer)
            kliens.DeleteMessage(n - 1)
        End Sub
        Public Sub Disconnect()
            ' When the client is not connected, this stub returns quietly, whereas OpenPop's
            ' Disconnect throws an InvalidUseException for an already disconnected connection.
            ' Because of this check, Dispose can call Disconnect without first checking Connected.
            If kliens.IsConnected Then kliens.Disconnect(True)
        End Sub
        Public ReadOnly Property Connected As Boolean
            Get
                Return kliens.IsConnected
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            Disconnect()
            kliens.Dispose()
        End Sub
    End Class
End Namespace

Namespace Mime
    Public Class RfcMailAddress
        Public Property Address As String
        Public Property DisplayName As String
    End Class

    Public Class MessageHeader
        Public Property From As RfcMailAddress
        Public Property Subject As String
        ''' <summary>A küldés ideje UTC-ben.</summary>
        Public Property DateSent As Date
        Public Property MessageId As String
    End Class

    Public Class MessagePart
        Private ReadOnly entitas As MimeEntity
        Friend Sub New(e As MimeEntity)
            entitas = e
        End Sub
        Public ReadOnly Property IsText As Boolean
            Get
                Return entitas.ContentType.IsMimeType("text", "*")
            End Get
        End Property
        Public ReadOnly Property FileName As String
            Get
                Dim p = TryCast(entitas, MimePart)
                ' When a part has no file name, this stub gives an empty string, whereas OpenPop's
                ' MessagePart.FileName gives "(no name)". A part that is not a MimePart, such as a
                ' multipart, also gives an empty string here.
                Return If(p Is Nothing OrElse p.FileName Is Nothing, "", p.FileName)
            End Get
        End Property
        ''' <summary>A rész dekódolt tartalma; többrészes (multipart) résznél Nothing.</summary>
        Public ReadOnly Property Body As Byte()
            Get
                Dim p = TryCast(entitas, MimePart)
                If p Is Nothing OrElse p.Content Is Nothing Then Return Nothing
                Using ms As New MemoryStream()
                    p.Content.DecodeTo(ms)
                    Return ms.ToArray()
                End Using
            End Get
        End Property
        ''' <summary>A rész dekódolt bájtjai a saját karakterkészletével (ennek híján UTF-8) szöveggé alakítva, a levél sorvégeivel.</summary>
        Public Function GetBodyAsText() As String
            Dim b = Body
            Return If(b Is Nothing, "", If(entitas.ContentType.CharsetEncoding, System.Text.Encoding.UTF8).GetString(b))
        End Function
        Public Sub Save(f As FileInfo)
            File.WriteAllBytes(f.FullName, If(Body, New Byte() {}))
        End Sub
    End Class

    Public Class Message
        Private ReadOnly nyers As Byte()
        Private ReadOnly uzenet As MimeMessage

        Public Sub New(rawMessageContent As Byte())
            nyers = rawMessageContent
            uzenet = MimeMessage.Load(New MemoryStream(rawMessageContent))
            Dim felado = uzenet.From.Mailboxes.FirstOrDefault()
            Headers = New MessageHeader With {
                .From = If(felado Is Nothing, Nothing, New RfcMailAddress With {.Address = felado.Address, .DisplayName = felado.Name}),
                .Subject = If(uzenet.Subject, ""),
                .DateSent = uzenet.Date.UtcDateTime,
                .MessageId = uzenet.MessageId}
            MessagePart = New MessagePart(uzenet.Body)
        End Sub

        Public Shared Function Load(s As Stream, Optional config As Object = Nothing) As Message
            Using ms As New MemoryStream()
                s.CopyTo(ms)
                Return New Message(ms.ToArray())
            End Using
        End Function

        Public ReadOnly Property Headers As MessageHeader
        ''' <summary>A levél törzsének gyökér része.</summary>
        Public ReadOnly Property MessagePart As MessagePart

        Private Function ElsoSzoveg(cAltipus As String) As MessagePart
            For Each e In uzenet.BodyParts
                Dim t = TryCast(e, TextPart)
                If t IsNot Nothing AndAlso Not t.IsAttachment AndAlso t.ContentType.IsMimeType("text", cAltipus) Then Return New MessagePart(t)
            Next
            Return Nothing
        End Function
        Public Function FindFirstPlainTextVersion() As MessagePart
            Return ElsoSzoveg("plain")
        End Function
        Public Function FindFirstHtmlVersion() As MessagePart
            Return ElsoSzoveg("html")
        End Function
        Public Function FindAllAttachments() As List(Of MessagePart)
            Return uzenet.Attachments.Select(Function(a) New MessagePart(a)).ToList()
        End Function
        ''' <summary>A teljes, nyers levelet írja fájlba.</summary>
        Public Sub Save(f As FileInfo)
            File.WriteAllBytes(f.FullName, nyers)
        End Sub
    End Class
End Namespace
