' Stands in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs): the ShapeContainer
' control and the LineShape drawn on it. The container paints its lines and takes only the
' area the lines cover, so the controls around them stay reachable.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Each shape keeps a reference to the container it was added to, and each LineShape property
''' setter calls Invalidate, which makes that container rebuild its clickable region from the union
''' of all its shapes' bounds and then repaint. ShapeCollection.Add first removes a shape from any
''' other container, so a shape belongs to at most one. The container paints its shapes in list
''' order with antialiasing.
''' </summary>
Public MustInherit Class Shape
    Inherits Component

    Private m_parent As ShapeContainer

    Public Property Name As String = ""

    Friend ReadOnly Property OwnerContainer As ShapeContainer
        Get
            Return m_parent
        End Get
    End Property

    Friend Sub SetParent(value As ShapeContainer)
        m_parent = value
    End Sub

    Protected Sub Invalidate()
        If m_parent IsNot Nothing Then m_parent.ShapesChanged()
    End Sub

    Friend MustOverride Sub Draw(g As Graphics)
    Friend MustOverride Function Bounds() As Rectangle
End Class

Public Class LineShape
    Inherits Shape

    Private m_x1, m_y1, m_x2, m_y2 As Integer
    Private m_borderColor As Color = SystemColors.WindowText
    Private m_borderWidth As Integer = 1

    Public Property X1 As Integer
        Get
            Return m_x1
        End Get
        Set(value As Integer)
            m_x1 = value : Invalidate()
        End Set
    End Property

    Public Property Y1 As Integer
        Get
            Return m_y1
        End Get
        Set(value As Integer)
            m_y1 = value : Invalidate()
        End Set
    End Property

    Public Property X2 As Integer
        Get
            Return m_x2
        End Get
        Set(value As Integer)
            m_x2 = value : Invalidate()
        End Set
    End Property

    Public Property Y2 As Integer
        Get
            Return m_y2
        End Get
        Set(value As Integer)
            m_y2 = value : Invalidate()
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return m_borderColor
        End Get
        Set(value As Color)
            m_borderColor = value : Invalidate()
        End Set
    End Property

    Public Property BorderWidth As Integer
        Get
            Return m_borderWidth
        End Get
        Set(value As Integer)
            m_borderWidth = Math.Max(1, value) : Invalidate()
        End Set
    End Property

    Friend Overrides Sub Draw(g As Graphics)
        Using pen As New Pen(m_borderColor, m_borderWidth)
            g.DrawLine(pen, m_x1, m_y1, m_x2, m_y2)
        End Using
    End Sub

    Friend Overrides Function Bounds() As Rectangle
        Dim r = Rectangle.FromLTRB(Math.Min(m_x1, m_x2), Math.Min(m_y1, m_y2), Math.Max(m_x1, m_x2) + 1, Math.Max(m_y1, m_y2) + 1)
        r.Inflate(m_borderWidth, m_borderWidth)
        Return r
    End Function
End Class

Public Class ShapeCollection
    Private ReadOnly m_owner As ShapeContainer
    Private ReadOnly m_items As New List(Of Shape)

    Friend Sub New(owner As ShapeContainer)
        m_owner = owner
    End Sub

    Public Sub Add(shape As Shape)
        If shape.OwnerContainer IsNot Nothing Then shape.OwnerContainer.Shapes.Remove(shape)
        m_items.Add(shape)
        shape.SetParent(m_owner)
        m_owner.ShapesChanged()
    End Sub

    Public Sub AddRange(shapes As Shape())
        For Each s In shapes
            Add(s)
        Next
    End Sub

    Public Sub Remove(shape As Shape)
        If m_items.Remove(shape) Then
            shape.SetParent(Nothing)
            m_owner.ShapesChanged()
        End If
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_items.Count
        End Get
    End Property

    Friend Function Items() As List(Of Shape)
        Return m_items
    End Function
End Class

''' <summary>A control that draws shapes over its parent's area.</summary>
Public Class ShapeContainer
    Inherits UserControl

    Private ReadOnly m_shapes As ShapeCollection

    Public Sub New()
        m_shapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        BackColor = Color.Transparent
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Shapes As ShapeCollection
        Get
            Return m_shapes
        End Get
    End Property

    Friend Sub ShapesChanged()
        UpdateRegion()
        Invalidate()
    End Sub

    ''' <summary>Only the shapes' areas belong to the control, so clicks elsewhere reach what lies beneath.</summary>
    Private Sub UpdateRegion()
        Dim rgn As New Region(Rectangle.Empty)
        For Each s In m_shapes.Items()
            rgn.Union(s.Bounds())
        Next
        Dim old = Region
        Region = rgn
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        For Each s In m_shapes.Items()
            s.Draw(e.Graphics)
        Next
    End Sub
End Class
