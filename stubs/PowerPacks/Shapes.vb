' Stand-in for the shapes of Microsoft.VisualBasic.PowerPacks, which can't be had here: only the
' members Form1 and its designer use. The container draws its visible shapes, the first of the
' collection on top, and hands every mouse press, move and release on to its parent form.

Public Enum FillStyle
    Transparent
    Solid
End Enum

Public Enum FillGradientStyle
    None
    ForwardDiagonal
End Enum

Public MustInherit Class Shape
    Friend Container As ShapeContainer
    Private shown As Boolean = True

    Public Property Name As String
    Public Property Enabled As Boolean = True
    Public Property BorderColor As Color = Color.Black

    Public Property Visible As Boolean
        Get
            Return shown
        End Get
        Set(value As Boolean)
            shown = value
            Redraw()
        End Set
    End Property

    Protected Sub Redraw()
        If Container IsNot Nothing Then Container.Invalidate()
    End Sub

    Friend MustOverride Sub Draw(g As Graphics)
End Class

Public MustInherit Class SimpleShape
    Inherits Shape
    Private place As Point

    Public Property Size As Size
    Public Property FillColor As Color
    Public Property FillStyle As FillStyle
    Public Property FillGradientStyle As FillGradientStyle

    Public Property Location As Point
        Get
            Return place
        End Get
        Set(value As Point)
            place = value
            Redraw()
        End Set
    End Property

    Public ReadOnly Property Width As Integer
        Get
            Return Size.Width
        End Get
    End Property

    Public ReadOnly Property Top As Integer
        Get
            Return place.Y
        End Get
    End Property

    Protected MustOverride Sub AddOutline(path As GraphicsPath, bounds As Rectangle)

    Friend Overrides Sub Draw(g As Graphics)
        Using path As New GraphicsPath()
            AddOutline(path, New Rectangle(place, Size))
            ' FillGradientStyle is stored but never read, so a shape set to ForwardDiagonal is
            ' filled in plain FillColor, unlike PowerPacks, which blends its fill toward
            ' FillGradientColor.
            If FillStyle = FillStyle.Solid Then
                Using brush As New SolidBrush(FillColor)
                    g.FillPath(brush, path)
                End Using
            End If
            Using pen As New Pen(BorderColor)
                g.DrawPath(pen, path)
            End Using
        End Using
    End Sub
End Class

Public Class OvalShape
    Inherits SimpleShape

    Protected Overrides Sub AddOutline(path As GraphicsPath, bounds As Rectangle)
        path.AddEllipse(bounds)
    End Sub
End Class

Public Class RectangleShape
    Inherits SimpleShape

    Protected Overrides Sub AddOutline(path As GraphicsPath, bounds As Rectangle)
        path.AddRectangle(bounds)
    End Sub
End Class

Public Class LineShape
    Inherits Shape

    Public Property X1 As Integer
    Public Property X2 As Integer
    Public Property Y1 As Integer
    Public Property Y2 As Integer

    Friend Overrides Sub Draw(g As Graphics)
        Using pen As New Pen(BorderColor)
            g.DrawLine(pen, X1, Y1, X2, Y2)
        End Using
    End Sub
End Class

Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)
    Private ReadOnly owner As ShapeContainer

    Friend Sub New(owner As ShapeContainer)
        Me.owner = owner
    End Sub

    Public Sub AddRange(shapes As Shape())
        For Each member In shapes
            member.Container = owner
            Add(member)
        Next
        owner.Invalidate()
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
        DoubleBuffered = True
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        For i = Shapes.Count - 1 To 0 Step -1
            If Shapes(i).Visible Then Shapes(i).Draw(e.Graphics)
        Next
    End Sub

    ' The shapes take no input: the form's own mouse handlers get it, in the form's coordinates.
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ToParent("OnMouseDown", e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        ToParent("OnMouseMove", e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        ToParent("OnMouseUp", e)
    End Sub

    Private Sub ToParent(handler As String, e As MouseEventArgs)
        If Parent Is Nothing Then Return
        Dim moved As New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta)
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Parent, New Object() {moved})
    End Sub
End Class
