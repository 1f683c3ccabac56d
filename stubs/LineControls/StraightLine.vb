' Stand-in for the LineControls library: Microsoft.Samples.StraightLine, the line the forms draw
' between their sections, with the members their designers set.
Imports System.Drawing.Drawing2D

Namespace Microsoft.Samples

    Public Enum StraightLineTypes
        Horizontal
        Sunken
    End Enum

    Public Class StraightLine
        Inherits Control

        Private _antiAlias As Boolean
        Private _lineType As StraightLineTypes = StraightLineTypes.Horizontal
        Private _thickness As Single = 1

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property AntiAlias() As Boolean
            Get
                Return _antiAlias
            End Get
            Set(ByVal value As Boolean)
                _antiAlias = value
                Invalidate()
            End Set
        End Property

        Public Property LineType() As StraightLineTypes
            Get
                Return _lineType
            End Get
            Set(ByVal value As StraightLineTypes)
                _lineType = value
                Invalidate()
            End Set
        End Property

        Public Property Thickness() As Single
            Get
                Return _thickness
            End Get
            Set(ByVal value As Single)
                _thickness = value
                Invalidate()
            End Set
        End Property

        ' A horizontal line is drawn across the middle in ForeColor; a sunken one is an etched pair,
        ' the dark line above a light one.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _antiAlias Then e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim y As Single = Height / 2.0!
            Using pen As New Pen(ForeColor, _thickness)
                e.Graphics.DrawLine(pen, 0, y, Width, y)
            End Using
            If _lineType = StraightLineTypes.Sunken Then
                Using light As New Pen(SystemColors.ControlLightLight, _thickness)
                    e.Graphics.DrawLine(light, 0, y + _thickness, Width, y + _thickness)
                End Using
            End If
        End Sub

    End Class

End Namespace
