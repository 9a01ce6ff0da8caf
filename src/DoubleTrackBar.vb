''' <summary>
''' Slider with two thumbs over Minimum..Maximum. ValueLeft never passes ValueRight, and both stay
''' within the range. Either thumb is dragged with the mouse, and every change of a value raises
''' ValueChanged.
''' </summary>
Public Class DoubleTrackBar
    Inherits Control

    Public Event ValueChanged As EventHandler

    Private _minimum As Integer = 0
    Private _maximum As Integer = 10
    ''' <summary>
    ''' The thumbs start at the two ends of the default 0..10 range, so a new slider selects all of
    ''' it.
    ''' </summary>
    Private _valueLeft As Integer = 0
    Private _valueRight As Integer = 10
    ''' <summary>
    ''' Thumb being dragged: 0 none, 1 left, 2 right.
    ''' </summary>
    Private przeciagany As Integer = 0
    ''' <summary>
    ''' Thumb width in pixels; half of it is also kept clear at each end of the track, so the end
    ''' thumbs are drawn wholly inside the control.
    ''' </summary>
    Private Const szerokoscSuwaka As Integer = 10

    Public Property SmallChange As Integer = 1
    Public Property Orientation As Orientation = Orientation.Horizontal

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Public Property Minimum() As Integer
        Get
            Return _minimum
        End Get
        Set(ByVal value As Integer)
            _minimum = value
            ' Maximum is pushed up so that Minimum never exceeds it, and the thumbs are then
            ' pulled into the new range: setting Minimum to 12 on 0..10 gives 12..12, with both
            ' thumbs at 12 and one ValueChanged.
            If _maximum < value Then _maximum = value
            ustawWartosci(_valueLeft, _valueRight)
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return _maximum
        End Get
        Set(ByVal value As Integer)
            _maximum = value
            ' This mirrors Minimum: Minimum follows a lower Maximum, then the thumbs are clamped,
            ' so Maximum 4 on 0..10 with thumbs at 2 and 8 leaves 2 and 4.
            If _minimum > value Then _minimum = value
            ustawWartosci(_valueLeft, _valueRight)
        End Set
    End Property

    Public Property ValueLeft() As Integer
        Get
            Return _valueLeft
        End Get
        Set(ByVal value As Integer)
            ' The new left value is first capped at ValueRight, so asking for 6 while the right
            ' thumb is at 5 gives 5; it is then clamped to the range.
            ustawWartosci(Math.Min(value, _valueRight), _valueRight)
        End Set
    End Property

    Public Property ValueRight() As Integer
        Get
            Return _valueRight
        End Get
        Set(ByVal value As Integer)
            ' The value is raised to at least ValueLeft, so the right thumb stops at the left one
            ' instead of crossing it.
            ustawWartosci(_valueLeft, Math.Max(value, _valueLeft))
        End Set
    End Property

    ''' <summary>
    ''' Pulls both values into Minimum..Maximum, then repaints and raises ValueChanged if either
    ''' one moved.
    ''' </summary>
    Private Sub ustawWartosci(ByVal lewa As Integer, ByVal prawa As Integer)
        ' The callers' Min/Max keep left <= right, and clamping both into an ordered range keeps
        ' that order, so Minimum <= ValueLeft <= ValueRight <= Maximum holds afterwards.
        lewa = Math.Max(_minimum, Math.Min(lewa, _maximum))
        prawa = Math.Max(_minimum, Math.Min(prawa, _maximum))
        ' Only a real change repaints and raises the event, so a value the thumb already has, or
        ' one clamped back to it, stays silent.
        If lewa <> _valueLeft Or prawa <> _valueRight Then
            _valueLeft = lewa
            _valueRight = prawa
            Invalidate()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Maps a value to the x pixel of its thumb centre: with Width 110 on 0..10, value 5 gives 5 +
    ''' 5 * 100 / 10 = 55. An empty range puts every value at the left end and avoids a division by
    ''' zero.
    ''' </summary>
    Private Function pozycja(ByVal wartosc As Integer) As Integer
        If _maximum = _minimum Then
            Return szerokoscSuwaka \ 2
        End If
        Return szerokoscSuwaka \ 2 + CInt((wartosc - _minimum) * (Width - szerokoscSuwaka) / (_maximum - _minimum))
    End Function

    ''' <summary>
    ''' This is the inverse of pozycja, rounded by CInt: on the same 110-pixel slider over 0..10, x
    ''' = 55 gives 5. The result is not clamped, so a drag past either end relies on the property
    ''' setters to pull it back.
    ''' </summary>
    Private Function wartosc(ByVal x As Integer) As Integer
        ' A control no wider than one thumb has no track to divide, so the division below is
        ' skipped.
        If Width <= szerokoscSuwaka Then
            Return _minimum
        End If
        Return _minimum + CInt((x - szerokoscSuwaka \ 2) * (_maximum - _minimum) / (Width - szerokoscSuwaka))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim srodek As Integer = Height \ 2
        ' The thin grey line spans the whole range, and the thicker line drawn over it marks the
        ' selected span between the thumbs.
        e.Graphics.DrawLine(Pens.Gray, pozycja(_minimum), srodek, pozycja(_maximum), srodek)
        ' A disabled slider paints its span and thumbs light grey.
        Dim pedzel As Brush = If(Enabled, Brushes.SteelBlue, Brushes.LightGray)
        Using pioro As New Pen(pedzel, 3)
            e.Graphics.DrawLine(pioro, pozycja(_valueLeft), srodek, pozycja(_valueRight), srodek)
        End Using
        For Each wart As Integer In New Integer() {_valueLeft, _valueRight}
            ' Each thumb is a 10 by 20 rectangle centred both on its value's position and on the
            ' track.
            e.Graphics.FillRectangle(pedzel, pozycja(wart) - szerokoscSuwaka \ 2, srodek - 10, szerokoscSuwaka, 20)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' The nearer thumb is taken; when both sit on one spot, the side of the click decides.
        If Math.Abs(e.X - pozycja(_valueLeft)) < Math.Abs(e.X - pozycja(_valueRight)) Or (_valueLeft = _valueRight And e.X < pozycja(_valueLeft)) Then
            ' Without the tie-break, a click left of two stacked thumbs would take the right one,
            ' which cannot go below ValueLeft, so the pair could never be pulled apart to the
            ' left.
            przeciagany = 1
        Else
            przeciagany = 2
        End If
        ' Replaying the press as a move makes the chosen thumb jump to the click at once, not only
        ' after the mouse moves.
        OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' A move with no thumb taken, as after MouseUp, changes nothing.
        If przeciagany = 1 Then
            ValueLeft = wartosc(e.X)
        ElseIf przeciagany = 2 Then
            ValueRight = wartosc(e.X)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' Clearing the taken thumb ends the drag, so later moves with no button pressed leave the
        ' values alone.
        przeciagany = 0
    End Sub

End Class
