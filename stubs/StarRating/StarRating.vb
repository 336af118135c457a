' Stand-in for the third-party ThirstyCrow.WinForms.Controls.StarRating control, which NuGet does
' not serve: five stars in a row, the first Rating of them filled; a click on the k-th star sets
' Rating to k.

Namespace ThirstyCrow.WinForms.Controls

    Public Class StarRating
        Inherits UserControl

        Public Enum Layouts
            Horizontal
        End Enum

        Private _rating As Integer

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property ControlLayout As Layouts = Layouts.Horizontal

        ''' <summary>
        ''' The border of the panel that holds the stars.
        ''' </summary>
        Public Property WrapperPanelBorderStyle As BorderStyle
            Get
                Return BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                BorderStyle = value
            End Set
        End Property

        ''' <summary>
        ''' The number of filled stars, 0 to 5.
        ''' </summary>
        Public Property Rating As Integer
            Get
                Return _rating
            End Get
            Set(ByVal value As Integer)
                _rating = Math.Max(0, Math.Min(5, value))
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property StarWidth As Single
            Get
                Return CSng(ClientSize.Width - Padding.Horizontal) / 5
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim height As Single = ClientSize.Height - Padding.Vertical
            For k As Integer = 0 To 4
                Dim star As PointF() = StarPoints(Padding.Left + (k + 0.5F) * StarWidth, Padding.Top + height / 2, Math.Min(StarWidth, height) / 2)
                If k < _rating Then e.Graphics.FillPolygon(Brushes.Gold, star)
                e.Graphics.DrawPolygon(Pens.Gold, star)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Rating = CInt(Math.Floor((e.X - Padding.Left) / StarWidth)) + 1
        End Sub

        ''' <summary>
        ''' The ten corners of a five-pointed star around (x, y), its first point upwards.
        ''' </summary>
        Private Shared Function StarPoints(ByVal x As Single, ByVal y As Single, ByVal radius As Single) As PointF()
            Dim corners(9) As PointF
            For i As Integer = 0 To 9
                Dim r As Double = If(i Mod 2 = 0, radius, radius * 0.4)
                Dim angle As Double = -Math.PI / 2 + i * Math.PI / 5
                corners(i) = New PointF(CSng(x + r * Math.Cos(angle)), CSng(y + r * Math.Sin(angle)))
            Next
            Return corners
        End Function

    End Class

End Namespace
