' Paints a thin divider in a user-drawn control, either horizontal with a caption set into it or
' vertical. Every appearance property stores its value and calls Invalidate, so the Paint handler
' always redraws from the current fields. The handler chooses the lines from Alignment and
' SeperatorStyle, then adds a one-pixel frame when BorderStyle is FixedSingle.
Imports System.ComponentModel

Namespace Controls
Friend Class Seperator
    Inherits UserControl

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' User painting with double buffering and ResizeRedraw makes the control repaint itself
        ' whole on every resize without flicker, and transparent back colors are allowed.
        Me.SetStyle(Windows.Forms.ControlStyles.UserPaint Or _
                 Windows.Forms.ControlStyles.ResizeRedraw Or _
                 Windows.Forms.ControlStyles.AllPaintingInWmPaint Or _
                 Windows.Forms.ControlStyles.DoubleBuffer Or _
                 Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
        ' Not selectable, so the control never takes focus when the user tabs through the form.
        Me.SetStyle(Windows.Forms.ControlStyles.Selectable, False)
        Me.UpdateStyles()
    End Sub

#Region "Globals / Properties"



    ''' <summary>
    ''' Horizontal is the value 0, so a new control, whose _Alignment field has no initializer,
    ''' starts out horizontal.
    ''' </summary>
    Enum AlignmentFlag
        Horizontal = 0
        Vertical = 1
    End Enum

    ''' <summary>
    ''' Automatic has no case in the Paint handler, so in that style no lines are drawn, only the
    ''' caption in horizontal mode.
    ''' </summary>
    Enum StyleFlag
        Automatic = 0
        Standard = 1
        WindowsXP = 2
    End Enum


    ''' <summary>
    ''' Colors the upper or left line of the Standard etched pair; LightColor draws the line one
    ''' pixel below or to the right of it.
    ''' </summary>
    Private _darkColor As Color = Color.DarkGray
    <Browsable(True), Description(""), DefaultValue(GetType(Color), "DarkGray"), Category("")> _
    Property DarkColor() As Color
        Get
            Return _darkColor
        End Get
        Set(ByVal value As Color)
            _darkColor = value
            Me.Invalidate()
        End Set
    End Property

    Private _lightColor As Color = Color.White
    <Browsable(True), Description(""), DefaultValue(GetType(Color), "White"), Category("")> _
    Property LightColor() As Color
        Get
            Return _lightColor
        End Get
        Set(ByVal value As Color)
            _lightColor = value
            Me.Invalidate()
        End Set
    End Property

    Private _TextString As System.String
    Public Property TextString() As System.String
        Get
            Return _TextString
        End Get
        Set(ByVal value As System.String)
            _TextString = value
            Me.Invalidate()
        End Set
    End Property

    Private _Alignment As AlignmentFlag
    Public Property Alignment() As AlignmentFlag
        Get
            Return _Alignment
        End Get
        Set(ByVal value As AlignmentFlag)
            _Alignment = value
            Me.Invalidate()
        End Set
    End Property

    Private _seperatorStyle As StyleFlag = StyleFlag.Standard
    Public Property SeperatorStyle() As StyleFlag
        Get
            Return _seperatorStyle
        End Get
        Set(ByVal value As StyleFlag)
            _seperatorStyle = value
            Me.Invalidate()
        End Set
    End Property

    Private _borderColor As Color = Color.Black
    <Description(""), Category(""), Browsable(True), DefaultValue(GetType(Color), "Black")>
    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Me.Invalidate()
        End Set
    End Property

#End Region

    Private Sub Seperator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Measured first because the right-hand line segment has to start past the caption's
        ' width.
        Dim textSize As SizeF = e.Graphics.MeasureString(_TextString, Me.Font)
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        If _Alignment = AlignmentFlag.Horizontal Then
            Select Case _seperatorStyle
                Case StyleFlag.Standard
                    ' A short segment from x 0 to 7 at y 8 and 9 sits left of the caption, and the
                    ' rest resumes at the text width plus 8, so with a 40-pixel caption it starts
                    ' at x 48.
                    e.Graphics.DrawLine(New Pen(_darkColor), 0, 8, 7, 8)
                    e.Graphics.DrawLine(New Pen(_lightColor), 0, 9, 7, 9)
                    e.Graphics.DrawLine(New Pen(_darkColor), textSize.Width + 8, 8, Me.Width, 8)
                    e.Graphics.DrawLine(New Pen(_lightColor), textSize.Width + 8, 9, Me.Width, 9)
                ' WindowsXP draws a single line in the system border color instead of the dark and
                ' light pair.
                Case StyleFlag.WindowsXP
                    e.Graphics.DrawLine(New Pen(SystemColors.ActiveBorder), 0, 8, 7, 8)
                    e.Graphics.DrawLine(New Pen(SystemColors.ActiveBorder), textSize.Width + 8, 8, Me.Width, 8)
            End Select
            ' The caption is drawn in black at (10, 2) whatever ForeColor is.
            e.Graphics.DrawString(_TextString, Me.Font, New SolidBrush(Color.Black), 10, 2)
        Else
            ' Vertical mode draws its lines down the left edge over the full height and draws no
            ' caption.
            Select Case _seperatorStyle
                Case StyleFlag.Standard
                    e.Graphics.DrawLine(New Pen(_darkColor), 0, 0, 0, Me.Height)
                    e.Graphics.DrawLine(New Pen(_lightColor), 1, 0, 1, Me.Height)
                Case StyleFlag.WindowsXP
                    e.Graphics.DrawLine(New Pen(SystemColors.ActiveBorder), 0, 0, 0, Me.Height)
            End Select
        End If
        If BorderStyle = Windows.Forms.BorderStyle.FixedSingle Then
            ' Width-1 and Height-1 keep the right and bottom edges of the frame inside the client
            ' area.
            e.Graphics.DrawRectangle(New Pen(_borderColor), 0, 0, Me.Width - 1, Me.Height - 1)
        End If
    End Sub

End Class
End Namespace
