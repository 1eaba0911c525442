#Region "Imports"

Imports System.Drawing.Drawing2D

#End Region

#Region "MouseState"

''' <summary>
''' Pointer states for custom-drawn controls, stored as single bytes.
''' </summary>
Friend Enum MouseState As Byte
    None = 0
    Over = 1
    Down = 2
    Block = 3
End Enum

#End Region

#Region "Theme"

''' <summary>
''' The single constant in this module is passed to SetStyle by every constructor below, so changing
''' it changes how each control in this file paints.
''' </summary>
Friend Module Theme

    ''' <summary>
    ''' Styles of the theme's controls: they paint themselves, double-buffered, and may have a Transparent BackColor.
    ''' </summary>
    Friend Const PaintedStyles As ControlStyles = ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor

End Module

#End Region

#Region "FormSkin"

''' <summary>
''' Fills the borderless form: body, header band with the form's text and border.
''' Dragging the header moves the form; a double click on it maximises only with HeaderMaximize.
''' </summary>
Public Class FormSkin
    Inherits ContainerControl

    ''' <summary>
    ''' Shared by the drag test, the double-click test and the painted header band, so the area that
    ''' reacts to the pointer always matches the band drawn.
    ''' </summary>
    Private Const HeaderHeight As Integer = 50
    ''' <summary>
    ''' Held in this control's own coordinates and set on every press, though it is read only while
    ''' dragging is True.
    ''' </summary>
    Private dragStart As Point
    Private dragging As Boolean

    Public Property BaseColor As Color = Color.FromArgb(60, 70, 73)
    Public Property BorderColor As Color = Color.FromArgb(53, 58, 60)
    Public Property FlatColor As Color = Color.FromArgb(35, 168, 109)
    Public Property HeaderColor As Color = Color.FromArgb(45, 47, 49)
    Public Property HeaderMaximize As Boolean = False

    Sub New()
        SetStyle(PaintedStyles, True)
        ' Filling the parent places the header band at the top of the form's client area.
        Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' A drag starts only for a left press inside the band; for example, a press at Y = 30
        ' starts one and a press at Y = 60 does not.
        dragging = e.Button = MouseButtons.Left AndAlso e.Y < HeaderHeight
        dragStart = e.Location
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        dragging = False
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If dragging Then
            Dim form As Form = FindForm()
            ' The form moves by the pointer's offset from the grab point. With dragStart (100, 20)
            ' and the pointer at (110, 25), the form shifts 10 right and 5 down. The control keeps
            ' its place inside the form, so the pointer is again at (100, 20) and the next move
            ' adds only its new offset.
            form.Location = New Point(form.Left + e.X - dragStart.X, form.Top + e.Y - dragStart.Y)
        End If
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        If HeaderMaximize AndAlso e.Y < HeaderHeight Then
            Dim form As Form = FindForm()
            ' Toggles between Maximized and Normal, so a second double click restores the form.
            form.WindowState = If(form.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BaseColor)
        ' Every brush and the pen are created and disposed on each paint, so colour changes take
        ' effect on the next repaint.
        Using header As New SolidBrush(HeaderColor), accent As New SolidBrush(FlatColor), textBrush As New SolidBrush(Color.FromArgb(243, 243, 243)), border As New Pen(BorderColor)
            g.FillRectangle(header, 0, 0, Width, HeaderHeight)
            ' The accent strip covers the last two rows of the header, rows 48 and 49 at the
            ' default height.
            g.FillRectangle(accent, 0, HeaderHeight - 2, Width, 2)
            ' The caption is the form's Text, inset 10 pixels on each side and centred vertically
            ' in the band; the ?. operator passes Nothing instead of reading Text when no form is
            ' found.
            g.DrawString(FindForm()?.Text, Font, textBrush, New Rectangle(10, 0, Width - 20, HeaderHeight), New StringFormat With {.LineAlignment = StringAlignment.Center})
            ' Width - 1 and Height - 1 keep the right and bottom edges of the outline inside the
            ' control.
            g.DrawRectangle(border, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub

End Class

#End Region

#Region "FlatButton"

''' <summary>
''' Button drawn on BaseColor: lighter while the pointer is over it, darker while pressed.
''' </summary>
Public Class FlatButton
    Inherits Control

    Private State As MouseState = MouseState.None

    Public Property BaseColor As Color = Color.FromArgb(35, 168, 109)
    Public Property TextColor As Color = Color.FromArgb(243, 243, 243)
    Public Property Rounded As Boolean = False

    Sub New()
        SetStyle(PaintedStyles, True)
        Size = New Size(106, 32)
        Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Every state change goes through here, so each enter, press, release and leave triggers a
    ''' repaint.
    ''' </summary>
    Private Sub SetState(value As MouseState)
        State = value
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        SetState(MouseState.Over)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        SetState(MouseState.Down)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' A release returns to Over rather than None, since the pointer is taken to still be on
        ' the button; OnMouseLeave is what resets it to None.
        SetState(MouseState.Over)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        SetState(MouseState.None)
    End Sub

    ''' <summary>
    ''' The fill for the current pointer state.
    ''' </summary>
    Private Function StateColor() As Color
        Select Case State
            Case MouseState.Over
                ' Over lightens by 0.3 while Down darkens only by 0.1, so pressing gives a smaller
                ' shift from BaseColor than hovering.
                Return ControlPaint.Light(BaseColor, 0.3F)
            Case MouseState.Down
                Return ControlPaint.Dark(BaseColor, 0.1F)
            Case Else
                Return BaseColor
        End Select
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.HighQuality
        Using fill As New SolidBrush(StateColor()), textBrush As New SolidBrush(TextColor), shape As New GraphicsPath
            If Rounded Then
                ' The corner diameter is 12, capped at one less than the shorter side. At the
                ' default 106 by 32 it is 12; at a height of 8 it is 7.
                Dim d As Integer = Math.Min(12, Math.Min(Width, Height) - 1)
                shape.AddArc(0, 0, d, d, 180, 90)
                ' The right and bottom arcs start at Width - d - 1 and Height - d - 1, so the path
                ' ends on the last pixel column and row.
                shape.AddArc(Width - d - 1, 0, d, d, 270, 90)
                shape.AddArc(Width - d - 1, Height - d - 1, d, d, 0, 90)
                shape.AddArc(0, Height - d - 1, d, d, 90, 90)
                shape.CloseFigure()
            Else
                shape.AddRectangle(New Rectangle(0, 0, Width, Height))
            End If
            g.FillPath(fill, shape)
            g.DrawString(Text, Font, textBrush, ClientRectangle, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
        End Using
    End Sub

End Class

#End Region

#Region "FlatClose"

''' <summary>
''' Close mark; a click closes the form it sits on, raising that form's FormClosing.
''' </summary>
Public Class FlatClose
    Inherits Control

    Public Property BaseColor As Color = Color.FromArgb(168, 35, 35)
    Public Property TextColor As Color = Color.FromArgb(243, 243, 243)

    Sub New()
        SetStyle(PaintedStyles, True)
        Size = New Size(18, 18)
        Cursor = Cursors.Hand
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        ' Close raises the form's closing events, which may still cancel it.
        FindForm().Close()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BaseColor)
        g.SmoothingMode = SmoothingMode.HighQuality
        Using mark As New Pen(TextColor, 2)
            ' At the default 18 by 18, the diagonals run from (5, 5) to (12, 12) and from (12, 5)
            ' to (5, 12), leaving a 5-pixel margin.
            g.DrawLine(mark, 5, 5, Width - 6, Height - 6)
            g.DrawLine(mark, Width - 6, 5, 5, Height - 6)
        End Using
    End Sub

End Class

#End Region

#Region "FlatMini"

''' <summary>
''' Minimise mark; a click minimises the form it sits on.
''' </summary>
Public Class FlatMini
    Inherits Control

    Public Property BaseColor As Color = Color.FromArgb(45, 47, 49)
    Public Property TextColor As Color = Color.FromArgb(243, 243, 243)

    Sub New()
        SetStyle(PaintedStyles, True)
        Size = New Size(18, 18)
        Cursor = Cursors.Hand
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        FindForm().WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BaseColor)
        Using mark As New Pen(TextColor, 2)
            ' At the default size, this is a single bar at y = 12 from x = 5 to x = 12.
            g.DrawLine(mark, 5, Height - 6, Width - 6, Height - 6)
        End Using
    End Sub

End Class

#End Region

#Region "FlatProgressBar"

''' <summary>
''' Bar that fills the part Value / Maximum in ProgressColor, edged in DarkerProgress.
''' </summary>
Public Class FlatProgressBar
    Inherits Control

    Private _Value As Integer
    Public Property Maximum As Integer = 100
    Public Property ProgressColor As Color = Color.FromArgb(35, 168, 109)
    Public Property DarkerProgress As Color = Color.FromArgb(23, 148, 92)

    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(value As Integer)
            ' Only Value repaints when set; Maximum and the colours are plain properties and show
            ' their changes on the next repaint from elsewhere.
            _Value = value
            Invalidate()
        End Set
    End Property

    Sub New()
        SetStyle(PaintedStyles, True)
        Size = New Size(75, 42)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        ' Values above Maximum are clamped, so the bar never exceeds Width. For example, Width 75,
        ' Value 40 and Maximum 100 give 30 pixels, while Value 150 gives 75. The division is
        ' floating point and CInt rounds the result. A negative Value gives a negative width,
        ' which the check below skips.
        Dim filled As Integer = CInt(Width * Math.Min(Value, Maximum) / Maximum)
        If filled > 0 Then
            Using fill As New SolidBrush(ProgressColor), edge As New Pen(DarkerProgress)
                g.FillRectangle(fill, 0, 0, filled, Height)
                ' The edge is drawn one pixel inside the filled part, so it stays within the drawn
                ' area.
                g.DrawRectangle(edge, 0, 0, filled - 1, Height - 1)
            End Using
        End If
    End Sub

End Class

#End Region
