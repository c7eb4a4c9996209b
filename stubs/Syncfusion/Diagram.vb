' Stand-in for Syncfusion's diagram (Syncfusion.Windows.Forms.Diagram): a plain control that draws the
' model's nodes (groups of filled shapes with labels) at their pin points and lets the user drag them.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Syncfusion.Windows.Forms.Diagram

    Public Enum Constraints
        None
        PageEditable
        Any
    End Enum

    Public Enum ConnectorTool
        None
        LineConnectorTool
        OrthogonalConnectorTool
    End Enum

    Public Enum ZoomType
        Center
        TopLeft
    End Enum

    Public Enum AlignmentType
        SelectedNode
        FirstSelectedNode
    End Enum

    Public Enum PathGradientBrushStyle
        Rectangle
        Ellipse
    End Enum

    Public Class FillStyle
        Public Property Color As Color = Color.White
    End Class

    Public Class EditStyle
        Public Property AllowMove As Boolean = True
    End Class

    Public Class LabelFontStyle
        Public Property Size As Single = 9
        Public Property Bold As Boolean
    End Class

    Public Class Label
        Public Property Text As String
        Public Property FontStyle As New LabelFontStyle

        ''' <summary>
        ''' The node argument is ignored in this stub, so the label keeps no link to its node.
        ''' Syncfusion's Label instead takes that node as its container.
        ''' </summary>
        Public Sub New(node As Node, text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class Node
        Public Property Name As String
        Public Property Tag As Object
        Public Property PinPoint As PointF
        Public Property Size As SizeF
        Public Property RotationAngle As Single
        Public Property EditStyle As New EditStyle
        Public Property Labels As New List(Of Label)

        Public Sub Rotate(angle As Single)
            RotationAngle += angle
        End Sub

        Public Overridable Function Clone() As Object
            Dim n As Node = MemberwiseClone()
            n.EditStyle = New EditStyle With {.AllowMove = EditStyle.AllowMove}
            n.Labels = New List(Of Label)(Labels)
            Return n
        End Function

        Public ReadOnly Property Bounds As RectangleF
            Get
                Return New RectangleF(PinPoint.X - Size.Width / 2, PinPoint.Y - Size.Height / 2, Size.Width, Size.Height)
            End Get
        End Property

        ''' <summary>Draws the node in the box (-w/2, -h/2, w, h) around its pin point.</summary>
        Friend Overridable Sub Dibujar(g As Graphics, caja As RectangleF)
        End Sub
    End Class

    Public MustInherit Class Shape
        Inherits Node
        Public Property FillStyle As New FillStyle

        Public Overrides Function Clone() As Object
            Dim s As Shape = MyBase.Clone()
            s.FillStyle = New FillStyle With {.Color = FillStyle.Color}
            Return s
        End Function
    End Class

    Public Class Rectangle
        Inherits Shape

        Friend Overrides Sub Dibujar(g As Graphics, caja As RectangleF)
            Using b As New SolidBrush(FillStyle.Color)
                g.FillRectangle(b, caja)
            End Using
            g.DrawRectangle(Pens.Black, caja.X, caja.Y, caja.Width, caja.Height)
        End Sub
    End Class

    Public Class RoundRect
        Inherits Shape

        Friend Overrides Sub Dibujar(g As Graphics, caja As RectangleF)
            Dim r = Math.Min(caja.Width, caja.Height) / 4
            Using p As New GraphicsPath, b As New SolidBrush(FillStyle.Color)
                p.AddArc(caja.X, caja.Y, r * 2, r * 2, 180, 90)
                p.AddArc(caja.Right - r * 2, caja.Y, r * 2, r * 2, 270, 90)
                p.AddArc(caja.Right - r * 2, caja.Bottom - r * 2, r * 2, r * 2, 0, 90)
                p.AddArc(caja.X, caja.Bottom - r * 2, r * 2, r * 2, 90, 90)
                p.CloseFigure()
                g.FillPath(b, p)
                g.DrawPath(Pens.Black, p)
            End Using
        End Sub
    End Class

    Public Class Group
        Inherits Node
        Private hijos As New List(Of Node)

        Public Sub New(ParamArray nodes As Node())
            hijos.AddRange(nodes)
        End Sub

        Public ReadOnly Property ChildCount As Integer
            Get
                Return hijos.Count
            End Get
        End Property

        Public Function GetChild(index As Integer) As Node
            Return hijos(index)
        End Function

        Public Overrides Function Clone() As Object
            Dim g As Group = MyBase.Clone()
            g.hijos = hijos.Select(Function(h) CType(h.Clone(), Node)).ToList()
            Return g
        End Function

        ''' <summary>
        ''' Each child is drawn filling the group's own box, so a child's PinPoint and Size play no
        ''' part here. In Syncfusion's diagram, the children of a group keep their own positions and
        ''' sizes inside it.
        ''' </summary>
        Friend Overrides Sub Dibujar(g As Graphics, caja As RectangleF)
            For Each h In hijos
                h.Dibujar(g, caja)
            Next
            If Labels.Count = 0 Then Return
            Using f As New Font(SystemFonts.DefaultFont.FontFamily, Labels(0).FontStyle.Size, If(Labels(0).FontStyle.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular)),
                  sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(Labels(0).Text, f, Brushes.Black, caja, sf)
            End Using
            For Each l In Labels.Skip(1)
                Using f As New Font(SystemFonts.DefaultFont.FontFamily, l.FontStyle.Size, If(l.FontStyle.Bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular)),
                      sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString(l.Text.TrimStart(ChrW(13), ChrW(10)), f, Brushes.Black, New RectangleF(caja.X, caja.Y + caja.Height * 0.6F, caja.Width, caja.Height * 0.4F), sf)
                End Using
            Next
        End Sub
    End Class

    Public Class NodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Node)

        Public Sub New()
        End Sub

        Public Sub New(nodes As NodeCollection)
            MyBase.New(New List(Of Node)(nodes))
        End Sub
    End Class

    Public Class DocumentMeasure
        Public Property DisplayName As String
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class BackgroundStyle
        Public Property Color As Color
        Public Property PathBrushStyle As PathGradientBrushStyle
    End Class

    Public Class LineStyle
        Public Property DashPattern As Single()
        Public Property LineColor As Color
    End Class

    Public Class ShadowStyle
        Public Property Color As Color
        Public Property ForeColor As Color
    End Class

    ''' <summary>The nodes of a diagram, each with a name unique in the model.</summary>
    Public Class Model
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly nodos As New List(Of Node)
        Friend Event Cambio As EventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AlignmentType As AlignmentType
        Public ReadOnly Property BackgroundStyle As New BackgroundStyle
        Public ReadOnly Property DocumentScale As New DocumentMeasure
        Public ReadOnly Property DocumentSize As New DocumentMeasure
        Public ReadOnly Property LineStyle As New LineStyle
        Public ReadOnly Property ShadowStyle As New ShadowStyle
        Public Property LogicalSize As SizeF
        Public Property Padding As Padding

        Friend ReadOnly Property Nodes As IList(Of Node)
            Get
                Return nodos
            End Get
        End Property

        Public Sub Clear()
            nodos.Clear()
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub

        Public Function AppendChild(node As Node) As Integer
            Dim nombre = If(String.IsNullOrEmpty(node.Name), node.GetType().Name, node.Name)
            Dim n = nombre, i = 1
            While nodos.Any(Function(x) x.Name = n)
                n = nombre & i
                i += 1
            End While
            node.Name = n
            nodos.Add(node)
            RaiseEvent Cambio(Me, EventArgs.Empty)
            Return nodos.Count - 1
        End Function

        Public Function GetChild(index As Integer) As Node
            Return nodos(index)
        End Function

        Public Function GetChildByName(name As String) As Node
            Return nodos.FirstOrDefault(Function(x) x.Name = name)
        End Function

        Public Function RemoveChild(node As Node) As Boolean
            Dim r = nodos.Remove(node)
            RaiseEvent Cambio(Me, EventArgs.Empty)
            Return r
        End Function

        Public Sub GetChildrenAtPoint(nodes As NodeCollection, p As PointF)
            For Each n In nodos.Where(Function(x) x.Bounds.Contains(p)).Reverse()
                nodes.Add(n)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Binding
        Public Property DefaultConnector As Object
        Public Property DefaultNode As Object
        Public Property Diagram As Object
        Public Property Id As String
        Public Property Label As List(Of String)
        Public Property ParentId As String
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Diagram.Controls

    Public Class DiagramGrid
        Public Property Color As Color
        Public Property DashStyle As DashStyle
        Public Property MinPixelSpacing As Single
        Public Property Visible As Boolean
    End Class

    Public Class DiagramController
        Public Property Constraint As Constraints
        ''' <summary>
        ''' The connector tool setting is only stored. This control offers no way to draw links
        ''' between nodes, as Syncfusion's diagram controller does.
        ''' </summary>
        Public Property DefaultConnectorTool As ConnectorTool
        Public Property PasteOffset As SizeF
        Public ReadOnly Property NodesHit As New NodeCollection
    End Class

    Public Class DiagramView
        Public Property BackgroundColor As Color
        Public Property ClientRectangle As System.Drawing.Rectangle
        Public Property Controller As DiagramController
        Public Property ScrollVirtualBounds As RectangleF
        Public Property ZoomType As ZoomType
        ''' <summary>
        ''' The grid settings are only stored, and OnPaint never draws grid lines. Syncfusion's
        ''' diagram shows its grid when Grid.Visible is set.
        ''' </summary>
        Public ReadOnly Property Grid As New DiagramGrid
        Public ReadOnly Property SelectionList As New NodeCollection
    End Class

    ''' <summary>Draws the model; a node under the mouse is hit, and dragged when it allows moving.</summary>
    Public Class Diagram
        Inherits Control
        Implements ISupportInitialize

        Private _model As Model
        Private arrastre As Node
        Private origen As PointF

        Public Sub New(container As IContainer)
            container.Add(Me)
            DoubleBuffered = True
            View.Controller = Controller
        End Sub

        Public ReadOnly Property Controller As New DiagramController
        Public ReadOnly Property View As New DiagramView
        Public Property Binding As Syncfusion.Windows.Forms.Diagram.Binding
        Public Property EnableTouchMode As Boolean
        Public Property GridOfficeScrollBars As OfficeScrollBars
        Public Property LayoutManager As Object
        Public Property ScrollVirtualBounds As RectangleF
        Public Property SmartSizeBox As Boolean

        Public Property Model As Model
            Get
                Return _model
            End Get
            Set(value As Model)
                If _model IsNot Nothing Then RemoveHandler _model.Cambio, AddressOf Cambio
                _model = value
                If _model IsNot Nothing Then AddHandler _model.Cambio, AddressOf Cambio
                Invalidate()
            End Set
        End Property

        Private Sub Cambio(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        Public Sub UpdateView()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(If(View.BackgroundColor.IsEmpty, BackColor, View.BackgroundColor))
            If _model Is Nothing Then Return
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each n In _model.Nodes
                Dim estado = g.Save()
                g.TranslateTransform(n.PinPoint.X, n.PinPoint.Y)
                g.RotateTransform(n.RotationAngle)
                n.Dibujar(g, New RectangleF(-n.Size.Width / 2, -n.Size.Height / 2, n.Size.Width, n.Size.Height))
                g.Restore(estado)
                If View.SelectionList.Contains(n) Then
                    Using p As New Pen(Color.DodgerBlue, 2) With {.DashStyle = DashStyle.Dash}
                        g.DrawRectangle(p, n.Bounds.X, n.Bounds.Y, n.Bounds.Width, n.Bounds.Height)
                    End Using
                End If
            Next
        End Sub

        ''' <summary>
        ''' A click here only starts a drag of the topmost hit node, and nothing is added to
        ''' View.SelectionList. The dashed selection frame in OnPaint therefore appears only for
        ''' nodes put there by code. In Syncfusion's diagram, clicking a node selects it.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Controller.NodesHit.Clear()
            arrastre = Nothing
            If _model IsNot Nothing Then
                _model.GetChildrenAtPoint(Controller.NodesHit, e.Location)
                If Controller.NodesHit.Count > 0 AndAlso e.Button = MouseButtons.Left AndAlso Controller.NodesHit(0).EditStyle.AllowMove Then
                    arrastre = Controller.NodesHit(0)
                    origen = New PointF(e.X - arrastre.PinPoint.X, e.Y - arrastre.PinPoint.Y)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If arrastre IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                arrastre.PinPoint = New PointF(e.X - origen.X, e.Y - origen.Y)
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            arrastre = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SymbolPalette
        Public ReadOnly Property Nodes As New NodeCollection
    End Class

    ''' <summary>
    ''' Symbol palette. The vendor's palette file format can't be read here, so LoadPalette offers the two
    ''' symbols the layout uses, in the file's order: a table (index 0) and a wall (index 1).
    ''' </summary>
    Public Class PaletteGroupView
        Inherits Control

        Public ReadOnly Property Palette As New SymbolPalette

        Public Sub LoadPalette(fileName As String)
            Palette.Nodes.Clear()
            Palette.Nodes.Add(New Group(New RoundRect) With {.Name = "Mesa", .PinPoint = New PointF(60, 60), .Size = New SizeF(75, 95)})
            Palette.Nodes.Add(New Group(New Syncfusion.Windows.Forms.Diagram.Rectangle) With {.Name = "Muro", .PinPoint = New PointF(120, 20), .Size = New SizeF(200, 12)})
        End Sub
    End Class

End Namespace
