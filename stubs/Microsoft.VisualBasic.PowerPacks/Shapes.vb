' Microsoft.VisualBasic.PowerPacks (alakzatok): helyettesíti a Visual Basic Power Packs
' ShapeContainer, Shape, RectangleShape és LineShape típusát a tervezőkód által hívott tagokkal.
' A tároló egy átlátszó hátterű WinForms vezérlő, amely a Paint eseményben rajzolja meg az alakzatait.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' ShapeContainer draws its own shapes on a transparent, double-buffered control. Adding a shape
''' sets its Parent and invalidates the container, and every geometry setter invalidates it again.
''' Unlike the Power Packs shapes, these have no border colour, width or events, and Anchor is
''' stored but never applied.
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.Transparent
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Every shape is outlined with the container's ForeColor and a one-pixel pen, whereas
        ' Power Packs shapes use their own BorderColor and BorderWidth.
        Using p As New Pen(ForeColor)
            For Each s As Shape In Shapes
                s.Rajzol(e.Graphics, p)
            Next
        End Using
    End Sub
End Class

Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)
    Private ReadOnly tarolo As ShapeContainer
    Friend Sub New(t As ShapeContainer)
        tarolo = t
    End Sub
    Public Sub AddRange(aAlakzatok As Shape())
        For Each s In aAlakzatok
            Add(s)
        Next
    End Sub
    Protected Overrides Sub InsertItem(index As Integer, item As Shape)
        MyBase.InsertItem(index, item)
        item.Parent = tarolo
        tarolo.Invalidate()
    End Sub
End Class

Public MustInherit Class Shape
    Public Property Name As String
    Friend Property Parent As ShapeContainer
    Protected Sub Frissit()
        If Parent IsNot Nothing Then Parent.Invalidate()
    End Sub
    Friend MustOverride Sub Rajzol(g As Graphics, p As Pen)
End Class

Public Class RectangleShape
    Inherits Shape
    Private keret As New Rectangle(0, 0, 75, 23)
    Public Property UseWaitCursor As Boolean

    Public Property Location As Point
        Get
            Return keret.Location
        End Get
        Set(value As Point)
            keret.Location = value : Frissit()
        End Set
    End Property
    Public Property Size As Size
        Get
            Return keret.Size
        End Get
        Set(value As Size)
            keret.Size = value : Frissit()
        End Set
    End Property
    Public Property Left As Integer
        Get
            Return keret.X
        End Get
        Set(value As Integer)
            keret.X = value : Frissit()
        End Set
    End Property
    Public Property Top As Integer
        Get
            Return keret.Y
        End Get
        Set(value As Integer)
            keret.Y = value : Frissit()
        End Set
    End Property
    Public Property Width As Integer
        Get
            Return keret.Width
        End Get
        Set(value As Integer)
            keret.Width = value : Frissit()
        End Set
    End Property
    Public Property Height As Integer
        Get
            Return keret.Height
        End Get
        Set(value As Integer)
            keret.Height = value : Frissit()
        End Set
    End Property

    Friend Overrides Sub Rajzol(g As Graphics, p As Pen)
        g.DrawRectangle(p, keret)
    End Sub
End Class

Public Class LineShape
    Inherits Shape
    Private _X1, _X2, _Y1, _Y2 As Integer
    Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
    Public Property X1 As Integer
        Get
            Return _X1
        End Get
        Set(value As Integer)
            _X1 = value : Frissit()
        End Set
    End Property
    Public Property X2 As Integer
        Get
            Return _X2
        End Get
        Set(value As Integer)
            _X2 = value : Frissit()
        End Set
    End Property
    Public Property Y1 As Integer
        Get
            Return _Y1
        End Get
        Set(value As Integer)
            _Y1 = value : Frissit()
        End Set
    End Property
    Public Property Y2 As Integer
        Get
            Return _Y2
        End Get
        Set(value As Integer)
            _Y2 = value : Frissit()
        End Set
    End Property

    Friend Overrides Sub Rajzol(g As Graphics, p As Pen)
        g.DrawLine(p, _X1, _Y1, _X2, _Y2)
    End Sub
End Class
