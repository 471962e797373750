''' <summary>
''' Renumbers the TabIndex of every control of a form (and, level by level, of every container in
''' it) from the controls' positions, so the Tab key follows the screen layout.
''' </summary>
Public Class TabOrderManager

    Public Enum TabScheme
        AcrossFirst     ' soronként: felülről lefelé, egy soron belül balról jobbra
        DownFirst       ' oszloponként: balról jobbra, egy oszlopon belül felülről lefelé
    End Enum

    Private ReadOnly oKontener As Control

    Public Sub New(oKontener As Control)
        Me.oKontener = oKontener
    End Sub

    Public Sub SetTabOrder(eSema As TabScheme)
        Sorrendez(oKontener, eSema)
    End Sub

    Private Sub Sorrendez(oSzulo As Control, eSema As TabScheme)
        Dim aVezerlok As New List(Of Control)
        For Each c As Control In oSzulo.Controls
            aVezerlok.Add(c)
        Next
        ' Equal positions keep their earlier TabIndex order.
        Dim aRendezett = If(eSema = TabScheme.AcrossFirst,
                            aVezerlok.OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).ThenBy(Function(c) c.TabIndex),
                            aVezerlok.OrderBy(Function(c) c.Left).ThenBy(Function(c) c.Top).ThenBy(Function(c) c.TabIndex)).ToList()
        For i As Integer = 0 To aRendezett.Count - 1
            aRendezett(i).TabIndex = i
            If aRendezett(i).HasChildren Then Sorrendez(aRendezett(i), eSema)
        Next
    End Sub
End Class
