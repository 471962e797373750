''' <summary>
''' Translates Windows Forms control texts from Hungarian source strings into a target language by
''' looking them up in the PT_WORDS table of an Access dictionary file. Ini opens the shared
''' connection and command, stores the target language column and enables translation. FormFordit
''' walks a form's direct children, Control_Fordit dispatches on the runtime type name to helpers
''' that recurse into containers, and every text passes through x. x looks up each string and
''' inserts the ones it cannot find. Translation happens only after a successful Ini and while
''' pt.SQL.PGcon is open; otherwise every text is left as it is.
''' </summary>
Module pt_dic
    ''' <summary>
    ''' Name of the PT_WORDS column that x selects for translations, for example "ENG"; it is set
    ''' together with the enabling flag in Ini.
    ''' </summary>
    Private cCELNYELV As String
    Dim rsF As ADODB.Recordset
    Dim oToolTip As ToolTip
    ''' <summary>
    ''' Display names paired by position with the codes below; the codes HUN and ENG are also the
    ''' PT_WORDS column names that x queries.
    ''' </summary>
    Public aNyelvek_Megnevezese() As String = {"Magyar", "English"}
    Public aNyelvek_Roviditese() As String = {"HUN", "ENG"}
    Private cn As New ADODB.Connection
    Private cmd As New ADODB.Command
    Private lSzotarbekapcsolva As Boolean = False   'Függő változó: ha a szótár engedélyezve van, akkor True. Egyébként false
    Private c As String = ""
    ''' <summary>
    ''' Counts the rows x inserts for unknown words; SzotarDicImport resets it and reports it.
    ''' </summary>
    Private nCounterInsert As Integer = 0
    Public cMdbFajlNeve As String = Application.StartupPath & "\most.dic"

    Public ReadOnly Property Celnyelv As String
        Get
            ' Until Ini has stored a language, Hungarian is reported as the target.
            If cCELNYELV = "" Then Return "HUN"
            Return cCELNYELV
        End Get
    End Property

    Public Sub Ini(ByVal cNYELV As String)    'A dic és a dat táblákat bizonyos lekérdezésekkel feltölti, ha még nem voltak feltöltve  ( __SetPlusInformations is! )
        ' If the dictionary file is absent, the flag stays False and x returns every text
        ' unchanged.
        If IO.File.Exists(cMdbFajlNeve) Then
            Try
                If IsNothing(cn.ConnectionString) = True Then
                    cn.ConnectionString = "DRIVER=Microsoft Access Driver (*.mdb);DBQ=" & cMdbFajlNeve & ";password=<password>"
                    cn.Open()
                End If
                cmd.ActiveConnection = cn
                ' This is reached only when opening succeeded, because an exception jumps straight
                ' to the Catch.
                lSzotarbekapcsolva = True
                cCELNYELV = cNYELV
            Catch ex As Exception
                ' After a failure the program keeps running with the original Hungarian texts.
                pt_MsgBox.MsgBox("HUN: Szótár nyitása nem sikerült, a szoftver magyar nyelven fog működni." & vbCrLf & "ENG: The dictionary loading is failed." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Nothing)
            End Try
        End If
    End Sub

    Public Sub FormFordit(ByVal f As System.Windows.Forms.Form, ByVal _oToolTip As ToolTip)
        Dim i As Integer

        ' The tooltip is stored even when the dictionary is off, so later Control_Fordit calls
        ' reuse it.
        oToolTip = _oToolTip

        If lSzotarbekapcsolva = False Then Exit Sub

        ' A missing tooltip aborts only when pt.Fejlesztes returns True; otherwise the form is
        ' translated without tooltip handling.
        If IsNothing(_oToolTip) Then
            If pt.Fejlesztes() = True Then
                pt.HibaUz("A pt_dic.FormFordit() függvény nothing értékű ToolTip vezérlőt kapott. Form neve: " & f.Name & "(" & f.Text & ")", Nothing, False, True, False, "")
                Exit Sub
            End If
        End If


        ' Only direct children are visited here; nested controls are reached through
        ' Control_Fordit's recursion.
        For i = 0 To f.Controls.Count - 1
            Dim cToolTipFelira_HUN As String = ""
            ' The original tooltip is read before Control_Fordit, because some branches already
            ' replace it. Translating the original again yields the same result and avoids using
            ' an already translated string as a new Hungarian key.
            If IsNothing(oToolTip) = False Then cToolTipFelira_HUN = oToolTip.GetToolTip(f.Controls(i))
            Control_Fordit(f.Controls(i))

            If IsNothing(oToolTip) = False Then
                Dim cToolTipFelira_LOCALIZED As String
                cToolTipFelira_LOCALIZED = x(cToolTipFelira_HUN)
                ' Tooltips with no translation or no text are not rewritten.
                If cToolTipFelira_HUN <> cToolTipFelira_LOCALIZED Then
                    oToolTip.SetToolTip(f.Controls(i), cToolTipFelira_LOCALIZED)
                End If
            End If
        Next

        ' Függvény egy objektum létrehozására fullyQualifiedClassName (teljes névvel) alapján
        ' Ezt arra hoztam létre, hogy a fordításban a most_runtime dll nem vesz részt (különben nem tudom lefordítani, mert a fordításhoz
        ' a most.dll fordított változatára lesz szükség, kézzel kiszedni a most_runtime kódot nem egyszerű, ezért csináltam egy egyszerű
        ' megoldást)
    End Sub

    Private Function fetchInstance(ByVal fullyQualifiedClassName As String) As Object
        ' Everything before the last dot is the assembly name, e.g. "A.B.Form1" gives "A.B"; only
        ' assemblies referenced by the executing assembly are searched.
        Dim assemblyName As String = fullyQualifiedClassName.Substring(0, fullyQualifiedClassName.LastIndexOf("."c))
        Dim instance As Object = Nothing

        Try
            ' Az összes hivatkozott assembly feltérképezése az alkalmas assembly lekéréséhez.
            For Each assem As System.Reflection.AssemblyName In System.Reflection.Assembly.GetExecutingAssembly().GetReferencedAssemblies
                ' Ha függőségként betöltődött az nevesített assembly a sajátunkhoz.
                If assem.Name = assemblyName Then

                    ' Példányosítunk egy adott formot:
                    instance = System.Reflection.Assembly.Load(assem).CreateInstance(fullyQualifiedClassName)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        ' Nothing is returned when no referenced assembly matches or when loading or creating the
        ' instance throws.
        Return instance
    End Function

    Private Sub TabControl_Fordit(ByVal t As TabControl)
        Dim a As Integer

        For a = 0 To t.TabPages.Count - 1
            TabPage_Fordit(t.TabPages.Item(a))
        Next

    End Sub

    Public Sub Control_Fordit(ByVal c As Control)
        Dim ControlTipusa As String

        ControlTipusa = c.GetType.Name.ToString()
        ' Matching uses the exact runtime type name, so a subclass with its own name falls to Case
        ' Else and stays untranslated.
        Select Case ControlTipusa
            Case "MenuStrip"
                MenuStrip_Fordit(c)
            Case "Button"
                Dim c2 As Button = c
                c.Text = x(c.Text)
            Case "TabControl"
                TabControl_Fordit(c)
            Case "Label"
                Dim c22 As Label = c
                c22.Text = x(c22.Text)
            Case "GroupBox"
                GroupBox_Fordit(c)
            Case "Panel"
                Panel_Fordit(c)
            Case "LinkLabel"
                Dim c23 As LinkLabel = c
                c23.Text = x(c23.Text)
            Case "CheckBox"
                Dim c3 As CheckBox = c
                c3.Text = x(c3.Text)
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c3, x(oToolTip.GetToolTip(c3)))
            Case "RadioButton"
                Dim c4 As RadioButton = c
                c4.Text = x(c4.Text)
            Case "ToolStrip"
                Dim c5 As ToolStrip = c
                ToolStrip_Fordit(c5)
            ' These user controls are not translated themselves; each of their child controls is
            ' passed back through Control_Fordit.
            Case "usr_datagridview"
                Dim c5i As usr_datagridview = c
                Dim i As Integer
                For i = 0 To c5i.Controls.Count - 1
                    pt_dic.Control_Fordit(c5i.Controls(i))
                Next
            Case "usr_datagridview_egyszeru"
                Dim c5i As usr_datagridview_egyszeru = c
                Dim i As Integer
                For i = 0 To c5i.Controls.Count - 1
                    pt_dic.Control_Fordit(c5i.Controls(i))
                Next
            ' DataGridView_Fordit is called directly, so it also saves the column headers into Tag
            ' when the dictionary is disabled.
            Case "DataGridView"
                DataGridView_Fordit(c)
            Case "StatusStrip"
                Dim c7 As StatusStrip = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c7, x(oToolTip.GetToolTip(c7)))
            ' The MDI client area has nothing to translate and is skipped without the unknown-type
            ' message.
            Case "MdiClient"    ' do nothing
            Case "TextBox"
                Dim c8 As TextBox = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c8, x(oToolTip.GetToolTip(c8)))
            Case "CheckedListBox"
                Dim c9 As CheckedListBox = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c9, x(oToolTip.GetToolTip(c9)))
            Case "BindingNavigator"
                Dim c10 As BindingNavigator = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c10, x(oToolTip.GetToolTip(c10)))
            Case "ListBox"
                Dim c22 As ListBox = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(c22, x(oToolTip.GetToolTip(c22)))
            Case "PictureBox"
                If IsNothing(oToolTip) = False Then
                    Dim cPICTUREBOX As PictureBox = c
                    oToolTip.SetToolTip(cPICTUREBOX, x(oToolTip.GetToolTip(cPICTUREBOX)))
                End If
            Case "DateTimePicker"
                Dim [cDATE] As DateTimePicker = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip([cDATE], x(oToolTip.GetToolTip([cDATE])))
            Case "NumericUpDown"
                Dim cNUMIRICUPDOWN As NumericUpDown = c
                If IsNothing(oToolTip) = False Then oToolTip.SetToolTip(cNUMIRICUPDOWN, x(oToolTip.GetToolTip(cNUMIRICUPDOWN)))
            Case "ComboBox"
                If IsNothing(oToolTip) = False Then
                    Dim cb As ComboBox = c
                    oToolTip.SetToolTip(cb, x(oToolTip.GetToolTip(cb)))
                End If
            Case "usr_RichTextBox"
                Dim crichtextbox As usr_RichTextBox = c
                Dim i As Integer
                For i = 0 To crichtextbox.Controls.Count - 1
                    Control_Fordit(crichtextbox.Controls(i))
                Next
            Case "RichTextBoxPrintCtrl"
                ' Itt NEM kell látni ezt a hibaüzenetet
            Case "usr_NyelvfuggoSzovegekBekerese"
                Dim o As usr_NyelvfuggoSzovegekBekerese = c
                Dim i As Integer
                For i = 0 To o.Controls.Count - 1
                    Control_Fordit(o.Controls(i))
                Next
            Case "usr_InfoText"
                Dim o As usr_InfoText = c
                o.Szoveg = x(o.Szoveg)
            Case "ProgressBar"
            ' Progress bars are skipped silently; context menus translate the Text and ToolTipText
            ' of top-level items only, not their submenus.
            Case "ContextMenuStrip"
                Dim cm As ContextMenuStrip = c
                Dim i As Integer
                For i = 0 To cm.Items.Count - 1
                    cm.Items.Item(i).Text = x(cm.Items.Item(i).Text)
                    cm.Items.Item(i).ToolTipText = x(cm.Items.Item(i).ToolTipText)
                Next
            ' Unknown types get a message only when pt.Fejlesztes returns True.
            Case Else
                If pt.Fejlesztes = True Then
                    pt.HibaUz("Üzenet fejlesztés módban: a pt_dic nem ismeri ezt a kontroller típust: " & c.GetType.Name.ToString, Nothing, False, True, False, "")
                End If
        End Select
    End Sub

    Public Sub DataGridView_Fordit(ByVal d As DataGridView)
        Dim i As Integer

        ' Any column with an empty Tag stores its header text there before translation, so the
        ' original header is kept even if the dictionary is off.
        For i = 0 To d.Columns.Count - 1
            If pt.Strim(d.Columns.Item(i).Tag, "", False) = "" Then d.Columns.Item(i).Tag = d.Columns.Item(i).HeaderText
        Next

        If lSzotarbekapcsolva = False Then Exit Sub
        For i = 0 To d.Columns.Count - 1
            ' After the first loop every Tag is filled, so the original header text kept in Tag
            ' is not overwritten.
            If pt.Strim(d.Columns.Item(i).Tag, "", False) = "" Then d.Columns.Item(i).Tag = d.Columns.Item(i).HeaderText
            ' Each header is sent through x, and the Tag keeps the text it had before the first
            ' translation.
            d.Columns.Item(i).HeaderText = x(d.Columns.Item(i).HeaderText)
        Next
    End Sub


    ''' <summary>
    ''' Only tooltips are translated here; the item captions are left unchanged.
    ''' </summary>
    Private Sub ToolStrip_Fordit(ByVal ts As ToolStrip)
        Dim i As Integer

        For i = 0 To ts.Items.Count - 1
            ts.Items.Item(i).ToolTipText = x(ts.Items.Item(i).ToolTipText)
        Next
    End Sub
    Private Sub Panel_Fordit(ByVal p As Panel)
        Dim i As Integer

        For i = 0 To p.Controls.Count - 1
            Control_Fordit(p.Controls.Item(i))
        Next
    End Sub
    Private Sub GroupBox_Fordit(ByVal g As GroupBox)
        Dim i As Integer

        ' The caption is translated before the child controls, which recurse through
        ' Control_Fordit.
        g.Text = x(g.Text)
        For i = 0 To g.Controls.Count - 1
            Control_Fordit(g.Controls.Item(i))
        Next
    End Sub

    Private Sub TabPage_Fordit(ByVal tp As TabPage)
        Dim i As Integer

        tp.Text = x(tp.Text)
        For i = 0 To tp.Controls.Count - 1
            Control_Fordit(tp.Controls.Item(i))
        Next
    End Sub


    Public Function x(ByVal cHUN As String) As String   'pt_dic.x

        ' These checks return the input unchanged, so callers can call x whether or not the
        ' dictionary is available.
        If IsNothing(pt.SQL.PGcon) Then Return cHUN
        If pt.SQL.PGcon.State <> ConnectionState.Open Then Return cHUN

        '2021.08.12.
        If lSzotarbekapcsolva = False Then Return cHUN

        ' An empty string returns at once, before trimming and before any query.
        If cHUN = "" Then Return ""
        cHUN = Trim(cHUN)

        Dim cKettosponting As String = ""
        ' One trailing colon is removed from the lookup key and added back to the result. For
        ' example, "Név:" is looked up as "Név"; if that row holds "Name", the result is "Name:".
        If pt.SRight(cHUN, 1) = ":" Then cHUN = pt.SLeft(cHUN, cHUN.Length - 1) : cKettosponting = ":"

        If IsNothing(rsF) Then rsF = New ADODB.Recordset

        'Kivesszük a '-t és az &-t, mert ez nem kerülhet be az adatbázisba... Bizonyos access verziók nincsenek felkészítve rá.
        Dim cHUN_Tisztított As String
        cHUN_Tisztított = cHUN
        ' Only the lookup key loses "&" and "'". "&Mentés" is searched and stored as "Mentés", but
        ' on a miss the returned text still contains the "&".
        cHUN_Tisztított = Replace(cHUN_Tisztított, "&", "")
        cHUN_Tisztított = Replace(cHUN_Tisztított, "'", "")

        ' TOP 1 means that if a HUN value appears more than once, the first row returned decides
        ' the translation.
        cmd.CommandText = "SELECT TOP 1 " & cCELNYELV & " FROM PT_WORDS WHERE HUN='" & cHUN_Tisztított & "' "
        rsF = cmd.Execute()
        If rsF.EOF = True Then
            nCounterInsert = nCounterInsert + 1
            ' An unknown word is added with an empty ENG value; the insert always fills ENG,
            ' whatever the target column is.
            cmd.CommandText = "INSERT INTO PT_WORDS (HUN,ENG) VALUES ('" & cHUN_Tisztított & "','')"
            cmd.Execute()
            rsF.Close()
            Return cHUN & cKettosponting
        Else
            ' Field 0 is the target-language column chosen in the SELECT; a blank value counts as
            ' untranslated and falls back to the Hungarian text.
            c = Trim(rsF.Fields(0).Value.ToString)
            rsF.Close()
            If c = "" Then
                Return cHUN & cKettosponting
            Else
                Return c & cKettosponting
            End If
        End If
    End Function

    Private Sub MenuStrip_Fordit(ByVal m As MenuStrip)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer


        ' Top-level items and up to three levels of dropdown items are translated; any deeper
        ' levels keep their text.
        For i = 0 To m.Items.Count - 1
            m.Items.Item(i).Text = x(m.Items.Item(i).Text)

            With CType(m.Items.Item(i), ToolStripMenuItem)
                For j = 0 To .DropDownItems.Count - 1
                    .DropDownItems.Item(j).Text = x(.DropDownItems.Item(j).Text)
                    ' Separators and other non-menu items have their text translated, but their
                    ' children are not visited.
                    If .DropDownItems.Item(j).GetType.Name.ToString = "ToolStripMenuItem" Then
                        With CType(.DropDownItems.Item(j), ToolStripMenuItem)
                            For k = 0 To .DropDownItems.Count - 1
                                .DropDownItems.Item(k).Text = x(.DropDownItems.Item(k).Text)
                                If .DropDownItems.Item(k).GetType.Name.ToString = "ToolStripMenuItem" Then
                                    With CType(.DropDownItems.Item(k), ToolStripMenuItem)
                                        For l = 0 To .DropDownItems.Count - 1
                                            .DropDownItems.Item(l).Text = x(.DropDownItems.Item(l).Text)
                                        Next
                                    End With
                                End If
                            Next
                        End With
                    End If
                Next
            End With
        Next
    End Sub

    Public Sub SzotarDicImport(ByVal cDicFileNeve As String)
        ' Local connection and command objects shadow the module fields, so the other file is only
        ' read, while x still writes to the main dictionary.
        Dim cn As New ADODB.Connection
        Dim cmd As New ADODB.Command
        cn.ConnectionString = "DRIVER=Microsoft Access Driver (*.mdb);DBQ=" & cDicFileNeve & ";password=<password>"
        cn.Open()
        cmd.ActiveConnection = cn

        cmd.CommandText = "SELECT * FROM PT_WORDS "
        Dim rs As ADODB.Recordset = cmd.Execute()
        nCounterInsert = 0
        While rs.EOF = False
            ' Each HUN word of the imported file goes through x, which inserts the words missing
            ' from the main dictionary; the imported translations themselves are not copied. If
            ' x's preconditions fail, nothing is inserted and the count stays 0.
            x(rs.Fields("HUN").Value.ToString)
            rs.MoveNext()
        End While

        cn.Close()
        pt_MsgBox.MsgBox("Kész! Összesen " & nCounterInsert & " új fordítatlan szó.", MsgBoxStyle.OkOnly, Nothing)
    End Sub


    Public Sub Close()
        ' The connection is closed only if Ini enabled the dictionary; errors while closing are
        ' ignored.
        If lSzotarbekapcsolva = True Then
            Try
                cn.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

End Module
