Imports System.ComponentModel

Namespace MyRadiomatismeFinale.Controls

''' <summary>
''' Bouton image : l'image s'éclaircit vers HoverColor (de HoverIntensity pour cent) tant que la
''' souris est dessus.
''' </summary>
Public Class MRMButton
    Inherits PictureBox

    ''' <summary>
    ''' Set by the mouse enter and leave overrides and read only by OnPaint to decide whether the
    ''' overlay is drawn.
    ''' </summary>
    Private isHover As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The designer passes its component container, so the button is disposed along with the other
    ''' components held there.
    ''' </summary>
    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property HoverColor As Color = Color.White
    Public Property HoverIntensity As Integer = 50

    ''' <summary>
    ''' Invalidate forces a repaint so the overlay appears at once rather than at the next redraw.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        isHover = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        isHover = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    ''' <summary>
    ''' The base paint draws the image first, and the overlay is then filled over the whole client
    ''' area. A disabled button never gets the overlay.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        MyBase.OnPaint(pe)
        If isHover AndAlso Enabled Then
            ' The intensity is clamped to 0–100, then integer division scales it to an alpha of at
            ' most half opacity. For 50, 50*255=12750, \100 gives 127, \2 gives 63. For 100 the
            ' alpha is 127.
            Using b As New SolidBrush(Color.FromArgb(Math.Max(0, Math.Min(100, HoverIntensity)) * 255 \ 100 \ 2, HoverColor))
                pe.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End If
    End Sub

End Class

''' <summary>
''' Barre de progression et vu-mètre en dégradé (FillColor vers FillEndColor), horizontale ou
''' verticale. Value est toujours ramenée entre Minimum et Maximum.
''' </summary>
Public Class MRMProgressBar
    Inherits Control
    Implements ISupportInitialize

    ''' <summary>
    ''' Any value other than Vertical fills from the left edge.
    ''' </summary>
    Public Enum ProgressBarDirection
        e_LeftToRight
        Vertical
    End Enum

    Private _Minimum As Long = 0
    Private _Maximum As Long = 100
    Private _Value As Long = 0
    Private _BorderStyle As BorderStyle = BorderStyle.None

    Public Sub New()
        ' The control paints itself entirely in OnPaint with double buffering. ResizeRedraw
        ' repaints the whole bar on every resize.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property Direction As ProgressBarDirection = ProgressBarDirection.e_LeftToRight
    Public Property BorderColor As Color = Color.Black
    Public Property FillColor As Color = Color.DarkGreen
    Public Property FillEndColor As Color = Color.Transparent

    Public Property BorderStyle As BorderStyle
        Get
            Return _BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            _BorderStyle = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Raising Minimum above Maximum drags Maximum up with it, and Value is then re-clamped. For
    ''' example, with a range of 0–100 and a Value of 50, setting Minimum to 150 gives a range of
    ''' 150–150 and a Value of 150.
    ''' </summary>
    Public Property Minimum As Long
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Long)
            _Minimum = value
            If _Maximum < value Then _Maximum = value
            Me.Value = _Value
        End Set
    End Property

    Public Property Maximum As Long
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Long)
            _Maximum = value
            If _Minimum > value Then _Minimum = value
            Me.Value = _Value
        End Set
    End Property

    Public Property Value As Long
        Get
            Return _Value
        End Get
        Set(ByVal value As Long)
            ' Out-of-range input is clamped rather than rejected. A repaint is requested only when
            ' the clamped value actually differs.
            value = Math.Max(_Minimum, Math.Min(_Maximum, value))
            If value <> _Value Then
                _Value = value
                Invalidate()
            End If
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim rect As Rectangle = ClientRectangle
        ' An empty range (Maximum = Minimum) or a zero-size control draws no fill, which avoids a
        ' division by zero. For example, with a range of 0–200, a Value of 50 and a width of 100,
        ' part is 0.25 and the fill is 25 pixels wide.
        If _Maximum > _Minimum AndAlso rect.Width > 0 AndAlso rect.Height > 0 Then
            Dim part As Double = (_Value - _Minimum) / (_Maximum - _Minimum)
            Dim fill As Rectangle
            If Direction = ProgressBarDirection.Vertical Then
                Dim h As Integer = CInt(rect.Height * part)
                fill = New Rectangle(rect.Left, rect.Bottom - h, rect.Width, h)
            Else
                fill = New Rectangle(rect.Left, rect.Top, CInt(rect.Width * part), rect.Height)
            End If
            If fill.Width > 0 AndAlso fill.Height > 0 Then
                ' The gradient brush spans the whole client rectangle, so the fill reveals only
                ' its leading part of the gradient. The 270° angle makes it run vertically to
                ' match a fill that grows up from the bottom.
                Using b As New Drawing2D.LinearGradientBrush(rect, FillColor, FillEndColor, If(Direction = ProgressBarDirection.Vertical, 270.0F, 0.0F))
                    e.Graphics.FillRectangle(b, fill)
                End Using
            End If
        End If
        If _BorderStyle <> BorderStyle.None Then
            Using p As New Pen(BorderColor)
                ' The size is reduced by one so the right and bottom edges fall inside the client
                ' area.
                e.Graphics.DrawRectangle(p, 0, 0, rect.Width - 1, rect.Height - 1)
            End Using
        End If
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' Properties set by the designer between BeginInit and EndInit are shown by a single repaint
    ''' here.
    ''' </summary>
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

End Class

End Namespace
