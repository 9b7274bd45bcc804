' Stand-in for the NTGraph ActiveX chart control, which can't be had here. A plain Windows Forms
' control with only the members that WinTest1 calls: it draws the grid, the range, the labels, the
' elements and the annotations in one routine that serves the screen, SaveAs and PrintGraph.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace AxNTGRAPHLib

    ''' <summary>
    ''' Derives from Control, not from AxHost as an imported ActiveX wrapper does, so no COM control
    ''' is ever created: BeginInit and EndInit have empty bodies, and OcxState only stores the
    ''' designer's saved state without applying it to the chart.
    ''' </summary>
    Public Class AxNTGraph
        Inherits Control
        Implements ISupportInitialize

        Private Class Element
            Public LineColor As Color = Color.Black
            Public Width As Integer = 1
            Public Points As New List(Of PointF)
        End Class

        Private Class Annotation
            Public Caption As String = ""
            Public X, Y As Double
            Public LabelColor As Color = Color.Black
            Public BkColor As Color = Color.White
        End Class

        Private ReadOnly Elements As New List(Of Element)
        Private ReadOnly Annotations As New List(Of Annotation)
        Private XMin As Double = 0, XMax As Double = 1, YMin As Double = 0, YMax As Double = 1
        Private CaptionText As String = "", XLabelText As String = "", YLabelText As String = ""
        Private AreaColor As Color = Color.White
        Private XGrid As Integer = 5, YGrid As Integer = 5

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Caption As String
            Get
                Return CaptionText
            End Get
            Set(value As String)
                CaptionText = value
                Invalidate()
            End Set
        End Property

        Public Property XLabel As String
            Get
                Return XLabelText
            End Get
            Set(value As String)
                XLabelText = value
                Invalidate()
            End Set
        End Property

        Public Property YLabel As String
            Get
                Return YLabelText
            End Get
            Set(value As String)
                YLabelText = value
                Invalidate()
            End Set
        End Property

        Public Property PlotAreaColor As Color
            Get
                Return AreaColor
            End Get
            Set(value As Color)
                AreaColor = value
                Invalidate()
            End Set
        End Property

        Public Property XGridNumber As Integer
            Get
                Return XGrid
            End Get
            Set(value As Integer)
                XGrid = value
                Invalidate()
            End Set
        End Property

        Public Property YGridNumber As Integer
            Get
                Return YGrid
            End Get
            Set(value As Integer)
                YGrid = value
                Invalidate()
            End Set
        End Property

        Public Sub SetRange(xMinimum As Double, xMaximum As Double, yMinimum As Double, yMaximum As Double)
            XMin = xMinimum
            XMax = xMaximum
            YMin = yMinimum
            YMax = yMaximum
            Invalidate()
        End Sub

        Public Sub AddElement()
            Elements.Add(New Element)
        End Sub

        Public WriteOnly Property ElementLineColor As Color
            Set(value As Color)
                Elements(Elements.Count - 1).LineColor = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property ElementWidth As Integer
            Set(value As Integer)
                Elements(Elements.Count - 1).Width = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Adds a point to the n-th element, counted from 1.</summary>
        Public Sub PlotXY(x As Double, y As Double, n As Integer)
            Elements(n - 1).Points.Add(New PointF(CSng(x), CSng(y)))
            Invalidate()
        End Sub

        Public Sub ClearGraph()
            Elements.Clear()
            Invalidate()
        End Sub

        Public Sub AddAnnotation()
            Annotations.Add(New Annotation)
            Invalidate()
        End Sub

        Public ReadOnly Property AnnoCount As Integer
            Get
                Return Annotations.Count
            End Get
        End Property

        ''' <summary>Deletes the i-th annotation, counted from 0.</summary>
        Public Sub DeleteAnnotation(i As Short)
            Annotations.RemoveAt(i)
            Invalidate()
        End Sub

        Public WriteOnly Property AnnoLabelCaption As String
            Set(value As String)
                Annotations(Annotations.Count - 1).Caption = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property AnnoLabelX As Double
            Set(value As Double)
                Annotations(Annotations.Count - 1).X = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property AnnoLabelY As Double
            Set(value As Double)
                Annotations(Annotations.Count - 1).Y = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property AnnoLabelColor As Color
            Set(value As Color)
                Annotations(Annotations.Count - 1).LabelColor = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property AnnoLabelBkColor As Color
            Set(value As Color)
                Annotations(Annotations.Count - 1).BkColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Writes the drawn graph as a .bmp file, through a managed stream so that the name
        ''' reaches the file as the program's other file writes do.</summary>
        Public Sub SaveAs(file As String)
            Using drawn As Bitmap = Picture(), stream As New IO.FileStream(file, IO.FileMode.Create)
                drawn.Save(stream, Imaging.ImageFormat.Bmp)
            End Using
        End Sub

        ''' <summary>Prints the drawn graph on the default printer, scaled to the page's margins.</summary>
        Public Sub PrintGraph()
            Using document As New PrintDocument, drawn As Bitmap = Picture()
                AddHandler document.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim scale As Single = CSng(Math.Min(e.MarginBounds.Width / drawn.Width, e.MarginBounds.Height / drawn.Height))
                        e.Graphics.DrawImage(drawn, e.MarginBounds.Left, e.MarginBounds.Top, drawn.Width * scale, drawn.Height * scale)
                    End Sub
                document.Print()
            End Using
        End Sub

        Private Function Picture() As Bitmap
            Dim drawn As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(drawn)
                Draw(g, New Rectangle(0, 0, drawn.Width, drawn.Height))
            End Using
            Return drawn
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Private Sub Draw(g As Graphics, bounds As Rectangle)
            Dim area As New Rectangle(bounds.Left + 70, bounds.Top + 30, bounds.Width - 90, bounds.Height - 70)
            Dim xSpan As Double = If(XMax = XMin, 1, XMax - XMin)
            Dim ySpan As Double = If(YMax = YMin, 1, YMax - YMin)
            Dim toScreen = Function(x As Double, y As Double) New PointF(
                CSng(Math.Max(-100000, Math.Min(100000, area.Left + (x - XMin) / xSpan * area.Width))),
                CSng(Math.Max(-100000, Math.Min(100000, area.Bottom - (y - YMin) / ySpan * area.Height))))
            Dim i As Integer

            g.FillRectangle(New SolidBrush(BackColor), bounds)
            If area.Width < 1 Or area.Height < 1 Then Exit Sub
            g.FillRectangle(New SolidBrush(AreaColor), area)
            Using gridPen As New Pen(Color.Silver), textBrush As New SolidBrush(Color.Black)
                Dim center As New StringFormat With {.Alignment = StringAlignment.Center}
                For i = 0 To Math.Max(XGrid, 1)
                    Dim x As Single = CSng(area.Left + area.Width * i / Math.Max(XGrid, 1))
                    g.DrawLine(gridPen, x, area.Top, x, area.Bottom)
                    g.DrawString((XMin + (XMax - XMin) * i / Math.Max(XGrid, 1)).ToString("G4"), Font, textBrush, x, area.Bottom + 3, center)
                Next
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For i = 0 To Math.Max(YGrid, 1)
                    Dim y As Single = CSng(area.Bottom - area.Height * i / Math.Max(YGrid, 1))
                    g.DrawLine(gridPen, area.Left, y, area.Right, y)
                    g.DrawString((YMin + (YMax - YMin) * i / Math.Max(YGrid, 1)).ToString("G4"), Font, textBrush, area.Left - 3, y, right)
                Next
                g.DrawRectangle(Pens.Black, area)
                g.DrawString(CaptionText, New Font(Font, FontStyle.Bold), textBrush, area.Left + area.Width / 2.0F, bounds.Top + 8, center)
                g.DrawString(XLabelText, Font, textBrush, area.Left + area.Width / 2.0F, area.Bottom + 20, center)
                g.DrawString(YLabelText, Font, textBrush, bounds.Left + 4, bounds.Top + 12)
            End Using

            g.SetClip(area)
            For Each curve As Element In Elements
                Dim points As PointF() = curve.Points.Select(Function(p) toScreen(p.X, p.Y)).ToArray()
                Using linePen As New Pen(curve.LineColor, curve.Width)
                    If points.Length > 1 Then
                        g.DrawLines(linePen, points)
                    ElseIf points.Length = 1 Then
                        g.FillRectangle(linePen.Brush, points(0).X - 2, points(0).Y - 2, 4, 4)
                    End If
                End Using
            Next
            For Each label As Annotation In Annotations
                Dim where As PointF = toScreen(label.X, label.Y)
                Dim size As SizeF = g.MeasureString(label.Caption, Font)
                g.FillRectangle(New SolidBrush(label.BkColor), where.X, where.Y, size.Width, size.Height)
                g.DrawString(label.Caption, Font, New SolidBrush(label.LabelColor), where)
            Next
            g.ResetClip()
        End Sub
    End Class

End Namespace
