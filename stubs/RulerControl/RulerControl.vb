' Stands in for Lyquidity.UtilityLibrary.Controls.RulerControl: a control painting a ruler scale that can
' mark the mouse position and report the scale value under it.
Namespace Lyquidity.UtilityLibrary.Controls
    Public Enum enumOrientation
        orHorizontal
    End Enum
    Public Enum enumRulerAlignment
        raTopOrLeft
        raBottomOrRight
    End Enum
    Public Enum enumScaleMode
        smPoints
        smPixels
        smCentimetres
        smInches
    End Enum
    Public Class RulerControl
        Inherits Control
        Public Class HooverValueEventArgs
            Inherits EventArgs
            Public ReadOnly Property Value As Double
            Public Sub New(value As Double)
                Me.Value = value
            End Sub
        End Class
        Public Event HooverValue(sender As Object, e As HooverValueEventArgs)
        Private _mouseX As Integer = -1
        Private _divisionMarkFactor As Integer = 5, _divisions As Integer = 10, _majorInterval As Integer = 1, _middleMarkFactor As Integer = 3
        Private _mouseTrackingOn As Boolean, _verticalNumbers As Boolean = True
        Private _orientation As enumOrientation, _rulerAlignment As enumRulerAlignment = enumRulerAlignment.raBottomOrRight, _scaleMode As enumScaleMode = enumScaleMode.smPoints
        Private _startValue As Double, _zoomFactor As Double = 1
        Private _borderStyle As Border3DStyle = Border3DStyle.Etched

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property DivisionMarkFactor As Integer
            Get
                Return _divisionMarkFactor
            End Get
            Set(value As Integer)
                _divisionMarkFactor = value : Invalidate()
            End Set
        End Property
        Public Property Divisions As Integer
            Get
                Return _divisions
            End Get
            Set(value As Integer)
                _divisions = value : Invalidate()
            End Set
        End Property
        Public Property MajorInterval As Integer
            Get
                Return _majorInterval
            End Get
            Set(value As Integer)
                _majorInterval = value : Invalidate()
            End Set
        End Property
        Public Property MiddleMarkFactor As Integer
            Get
                Return _middleMarkFactor
            End Get
            Set(value As Integer)
                _middleMarkFactor = value : Invalidate()
            End Set
        End Property
        Public Property MouseTrackingOn As Boolean
            Get
                Return _mouseTrackingOn
            End Get
            Set(value As Boolean)
                _mouseTrackingOn = value : _mouseX = -1 : Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Stored and repainted but never read by OnPaint, so this stub always draws a horizontal
        ''' scale, unlike the library's RulerControl, which also draws vertical rulers.
        ''' </summary>
        Public Property Orientation As enumOrientation
            Get
                Return _orientation
            End Get
            Set(value As enumOrientation)
                _orientation = value : Invalidate()
            End Set
        End Property
        Public Property RulerAlignment As enumRulerAlignment
            Get
                Return _rulerAlignment
            End Get
            Set(value As enumRulerAlignment)
                _rulerAlignment = value : Invalidate()
            End Set
        End Property
        Public Property ScaleMode As enumScaleMode
            Get
                Return _scaleMode
            End Get
            Set(value As enumScaleMode)
                _scaleMode = value : Invalidate()
            End Set
        End Property
        Public Property StartValue As Double
            Get
                Return _startValue
            End Get
            Set(value As Double)
                _startValue = value : Invalidate()
            End Set
        End Property
        Public Property VerticalNumbers As Boolean
            Get
                Return _verticalNumbers
            End Get
            Set(value As Boolean)
                _verticalNumbers = value : Invalidate()
            End Set
        End Property
        Public Property ZoomFactor As Double
            Get
                Return _zoomFactor
            End Get
            Set(value As Double)
                _zoomFactor = value : Invalidate()
            End Set
        End Property
        Public Property BorderStyle As Border3DStyle
            Get
                Return _borderStyle
            End Get
            Set(value As Border3DStyle)
                _borderStyle = value : Invalidate()
            End Set
        End Property

        ' Screen pixels for one unit of ScaleMode, times ZoomFactor.
        Private Function PixelsPerUnit(g As Graphics) As Double
            Dim perUnit As Double
            Select Case _scaleMode
                Case enumScaleMode.smPoints : perUnit = g.DpiX / 72
                Case enumScaleMode.smCentimetres : perUnit = g.DpiX / 2.54
                Case enumScaleMode.smInches : perUnit = g.DpiX
                Case Else : perUnit = 1
            End Select
            Return perUnit * _zoomFactor
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim ppu As Double = PixelsPerUnit(g)
            Dim major As Double = Math.Max(_majorInterval, 1)
            ' Majors closer than 30 pixels would run their numbers together, so the interval grows tenfold until they fit.
            Do While major * ppu < 30 AndAlso ppu > 0
                major *= 10
            Loop
            Dim h As Integer = Height - 4
            Dim top As Boolean = _rulerAlignment = enumRulerAlignment.raTopOrLeft
            Dim divs As Integer = Math.Max(_divisions, 1)
            Using pen As New Pen(ForeColor), brush As New SolidBrush(ForeColor)
                Dim k As Integer = 0
                Do
                    Dim x As Integer = 2 + CInt(k * major * ppu / divs)
                    If x > Width - 2 Then Exit Do
                    Dim len As Integer
                    If k Mod divs = 0 Then
                        len = h
                    ElseIf divs Mod 2 = 0 AndAlso k Mod divs = divs \ 2 Then
                        len = h \ Math.Max(_middleMarkFactor, 1)
                    Else
                        len = h \ Math.Max(_divisionMarkFactor, 1)
                    End If
                    If top Then g.DrawLine(pen, x, 2, x, 2 + len) Else g.DrawLine(pen, x, Height - 2 - len, x, Height - 2)
                    If k Mod divs = 0 Then
                        Dim label As String = (_startValue + (k \ divs) * major).ToString()
                        Dim size As SizeF = g.MeasureString(label, Font)
                        If _verticalNumbers Then
                            ' Turned a quarter to read top to bottom.
                            Dim state = g.Save()
                            g.TranslateTransform(x + 2 + size.Height, If(top, Height - 2 - size.Width, 2))
                            g.RotateTransform(90)
                            g.DrawString(label, Font, brush, 0, 0)
                            g.Restore(state)
                        Else
                            g.DrawString(label, Font, brush, x + 2, If(top, Height - 2 - size.Height, 2))
                        End If
                    End If
                    k += 1
                Loop
                If _mouseTrackingOn AndAlso _mouseX >= 0 Then
                    Using mark As New Pen(Color.Red)
                        g.DrawLine(mark, _mouseX, 0, _mouseX, Height)
                    End Using
                End If
            End Using
            ControlPaint.DrawBorder3D(g, ClientRectangle, _borderStyle)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _mouseTrackingOn Then Return
            _mouseX = e.X
            Invalidate()
            Using g As Graphics = CreateGraphics()
                RaiseEvent HooverValue(Me, New HooverValueEventArgs(_startValue + (e.X - 2) / PixelsPerUnit(g)))
            End Using
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _mouseX = -1
            Invalidate()
        End Sub
    End Class
End Namespace
