' Draws an owner-painted toggle button. Each property setter calls Invalidate, so any change to
' the caption, check state or enabled state repaints the button. Mouse enter and leave set the
' hover flag, and OnPaint reads it when picking colours. OnPaint draws in a fixed order: it clears
' the background, builds a rounded path, fills it, adds the gradient, draws the border and then
' writes the caption.
Imports System.Drawing.Drawing2D

''' <summary>
''' Owner-drawn toggle button of the option pages: a rounded rectangle filled in CouleurFond, or
''' CouleurChecked when checked, CouleurMouseOnBtn under the mouse, with a white gradient and a
''' border. A click toggles Checked before Click is raised; Enable False greys it and ignores clicks.
''' </summary>
Public Class POMButton
    Inherits UserControl

    Private mCaption As String = ""
    Private mChecked As Boolean
    Private mEnable As Boolean = True
    ''' <summary>
    ''' Only the mouse enter and leave handlers set this flag. The hover colours are used only when
    ''' the button is enabled and not checked.
    ''' </summary>
    Private lMouseOn As Boolean

    Public Property CaptionAlignement As HorizontalAlignment = HorizontalAlignment.Center
    Public Property CouleurChecked As Color = Color.Gold
    Public Property CouleurContour As Color = Color.Gray
    Public Property CouleurContourChecked As Color = Color.Orange
    Public Property CouleurContourMouseOn As Color = Color.Orange
    Public Property CouleurFond As Color = Color.WhiteSmoke
    Public Property CouleurForGradient As Color = Color.FromArgb(128, Color.White)
    Public Property CouleurMouseOnBtn As Color = Color.LightYellow
    ''' <summary>
    ''' The corner arc diameter is 2 × RatioArrondi × Height, with a minimum of 1. For example, 0.25
    ''' on a button 24 px high gives 12 px arcs.
    ''' </summary>
    Public Property RatioArrondi As Single = 0.25!
    ''' <summary>
    ''' When True, the area outside the rounded path is cleared to CouleurContour instead of the
    ''' parent's back colour.
    ''' </summary>
    Public Property lContourFond As Boolean

    Public Sub New()
        ' UserPaint with double buffering means OnPaint draws the whole control without flicker.
        ' ResizeRedraw repaints it after every resize.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property Caption As String
        Get
            Return mCaption
        End Get
        Set(ByVal value As String)
            mCaption = value
            Invalidate()
        End Set
    End Property

    Public Property Checked As Boolean
        Get
            Return mChecked
        End Get
        Set(ByVal value As Boolean)
            mChecked = value
            Invalidate()
        End Set
    End Property

    Public Property Enable As Boolean
        Get
            Return mEnable
        End Get
        Set(ByVal value As Boolean)
            mEnable = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' A disabled button neither toggles nor raises Click, because the base call is skipped.
        If Not mEnable Then Return
        ' The state is toggled before the base call raises Click, so handlers already read the new
        ' Checked value.
        Checked = Not mChecked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        lMouseOn = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        lMouseOn = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        If lContourFond Then g.Clear(CouleurContour) Else g.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
        ' One pixel is taken off each size so the right and bottom border lines fall inside the
        ' control.
        Dim r As New RectangleF(0, 0, Width - 1, Height - 1)
        If r.Width <= 0 Or r.Height <= 0 Then Return
        ' Math.Max(1.0!, ...) keeps the arc size positive when RatioArrondi is 0 or negative.
        Dim d As Single = Math.Max(1.0!, 2 * RatioArrondi * Height)
        Using Path As New GraphicsPath
            Path.AddArc(r.X, r.Y, d, d, 180, 90)
            Path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            Path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            Path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            Path.CloseFigure()
            Dim Fond As Color = CouleurFond
            ' Checked takes priority over hover.
            If mChecked Then Fond = CouleurChecked Else If lMouseOn And mEnable Then Fond = CouleurMouseOnBtn
            ' Disabled overrides both for the fill. The border, however, still shows the checked
            ' colour.
            If Not mEnable Then Fond = Color.LightGray
            Using b As New SolidBrush(Fond)
                g.FillPath(b, Path)
            End Using
            ' Washes CouleurForGradient at the top down to transparent at the bottom, over the
            ' fill.
            Using b As New LinearGradientBrush(r, CouleurForGradient, Color.Transparent, LinearGradientMode.Vertical)
                g.FillPath(b, Path)
            End Using
            Dim Contour As Color = CouleurContour
            If mChecked Then Contour = CouleurContourChecked Else If lMouseOn And mEnable Then Contour = CouleurContourMouseOn
            Using p As New Pen(Contour)
                g.DrawPath(p, Path)
            End Using
        End Using
        ' The caption is centred vertically within r, and CaptionAlignement sets only its
        ' horizontal placement.
        Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center}
        Select Case CaptionAlignement
            Case HorizontalAlignment.Left : sf.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Right : sf.Alignment = StringAlignment.Far
            Case Else : sf.Alignment = StringAlignment.Center
        End Select
        Using b As New SolidBrush(If(mEnable, ForeColor, SystemColors.GrayText))
            g.DrawString(mCaption, Font, b, r, sf)
        End Using
    End Sub

End Class
