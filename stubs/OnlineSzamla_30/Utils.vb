' OnlineSzamla_30 – Utils és AppSettings: a kliens közös belépési adatai, segédfüggvényei és a
' helyettesítő beállítása (helyi tároló mappa).
Imports System.Configuration
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Schema

''' <summary>
''' A helyettesítő beállítása. A beküldött adatok tárolója: az ONLINESZAMLA_TAROLO környezeti változó,
''' különben a futó exe .config fájljának "OnlineSzamla.Tarolo" appSettings kulcsa, különben a
''' felhasználó helyi alkalmazásadat-mappájában az OnlineSzamla_30 mappa. Ezen belül a teszt és az
''' éles rendszer külön almappát kap ("teszt", "eles").
''' </summary>
Public Class AppSettings
    Public ReadOnly Property TaroloMappa As String

    Public Sub New()
        Dim c = Environment.GetEnvironmentVariable("ONLINESZAMLA_TAROLO")
        If String.IsNullOrEmpty(c) Then c = ConfigurationManager.AppSettings("OnlineSzamla.Tarolo")
        If String.IsNullOrEmpty(c) Then c = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "OnlineSzamla_30")
        TaroloMappa = c
    End Sub
End Class

Public Class Utils
    ''' <summary>True: a NAV tesztrendszere, False: az éles rendszer.</summary>
    Public Shared tesztUsed As Boolean
    Public Shared taxNumber, login, password, signKey, decKey As String
    Friend Shared beallitas As New AppSettings

    ''' <summary>Alaphelyzetbe állítja a belépési adatokat, és újraolvassa a beállítást.</summary>
    Public Shared Sub Initparams()
        tesztUsed = False
        taxNumber = "" : login = "" : password = "" : signKey = "" : decKey = ""
        beallitas = New AppSettings
    End Sub

    ''' <summary>
    ''' Pontokkal tagolt útvonalon ("a.b.c") beállít egy mezőt vagy tulajdonságot; lLetrehoz esetén a
    ''' hiányzó köztes objektumokat létrehozza. Az értéket a cél típusára alakítja.
    ''' </summary>
    Public Shared Sub SetPropertyEx(obj As Object, cUtvonal As String, oErtek As Object, Optional lLetrehoz As Boolean = False)
        Dim aReszek = cUtvonal.Split("."c)
        For i = 0 To aReszek.Length - 1
            Dim tag = obj.GetType().GetMember(aReszek(i), BindingFlags.Public Or BindingFlags.Instance).FirstOrDefault()
            If tag Is Nothing Then Throw New ArgumentException("Ismeretlen tag: " & aReszek(i) & " (" & cUtvonal & ")")
            Dim mezo = TryCast(tag, FieldInfo), tul = TryCast(tag, PropertyInfo)
            Dim tipus = If(mezo IsNot Nothing, mezo.FieldType, tul.PropertyType)
            If i = aReszek.Length - 1 Then
                Dim v As Object
                If oErtek Is Nothing OrElse tipus.IsInstanceOfType(oErtek) Then
                    v = oErtek
                ElseIf tipus.IsEnum Then
                    v = If(TypeOf oErtek Is String, [Enum].Parse(tipus, CStr(oErtek)), [Enum].ToObject(tipus, oErtek))
                Else
                    v = Convert.ChangeType(oErtek, tipus, Globalization.CultureInfo.InvariantCulture)
                End If
                If mezo IsNot Nothing Then mezo.SetValue(obj, v) Else tul.SetValue(obj, v)
            Else
                Dim kov = If(mezo IsNot Nothing, mezo.GetValue(obj), tul.GetValue(obj))
                If kov Is Nothing Then
                    If Not lLetrehoz Then Throw New NullReferenceException("Üres köztes tag: " & aReszek(i) & " (" & cUtvonal & ")")
                    kov = Activator.CreateInstance(tipus)
                    If mezo IsNot Nothing Then mezo.SetValue(obj, kov) Else tul.SetValue(obj, kov)
                End If
                obj = kov
            End If
        Next
    End Sub

    ''' <summary>Az XML fájlt az XSD fájl (és az általa hivatkozott sémák) szerint ellenőrzi; érvényes XML-re "XML OK", különben a hibák szövege.</summary>
    Public Shared Function XsdXmlSchemaValidate(cXmlFajl As String, cXsdFajl As String) As String
        Dim hibak As New List(Of String)
        Try
            Dim rs As New XmlReaderSettings With {.ValidationType = ValidationType.Schema}
            rs.Schemas.Add(Nothing, cXsdFajl)
            rs.ValidationFlags = rs.ValidationFlags Or XmlSchemaValidationFlags.ReportValidationWarnings
            AddHandler rs.ValidationEventHandler, Sub(s, e) hibak.Add(e.Severity.ToString() & " (" & e.Exception.LineNumber & ". sor, " & e.Exception.LinePosition & ". oszlop): " & e.Message)
            Using r = XmlReader.Create(cXmlFajl, rs)
                While r.Read()
                End While
            End Using
        Catch ex As Exception
            hibak.Add(ex.Message)
        End Try
        Return If(hibak.Count = 0, "XML OK", String.Join(vbCrLf, hibak))
    End Function

    ''' <summary>A kérés hibaválaszának hibakódjai és üzenetei táblázatban (errorCode, message).</summary>
    Public Shared Function writeErrorMessages(keres As BasicOnlineInvoiceRequestType) As Object
        Dim t As New DataTable("errors")
        t.Columns.Add("errorCode") : t.Columns.Add("message")
        If Not String.IsNullOrEmpty(keres.errorresponse) Then
            Dim x = XDocument.Parse(keres.errorresponse)
            For Each r In x.Descendants().Where(Function(e) e.Name.LocalName = "result")
                t.Rows.Add(HelyiSzerver.Ertek(r, "errorCode"), HelyiSzerver.Ertek(r, "message"))
            Next
        End If
        Return t
    End Function
End Class
