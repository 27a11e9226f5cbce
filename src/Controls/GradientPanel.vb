' A WinForms panel that paints a layered background and content, and hosts three buttons along its
' top edge. Every appearance property setter stores its value in a field and calls Invalidate, so
' OnPaint redraws the whole surface from those fields each time. OnPaint draws in a fixed order,
' so later layers cover earlier ones: gradient, text, title, body, image, Vista highlight,
' overlay, then borders. The button text setters show or hide Button1 to Button3 and call
' UpdateButtonPositions, which also runs in the constructor and on every resize. Button clicks are
' forwarded to the panel's own Button1Clicked to Button3Clicked events.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace Controls
    ''' <summary>
    ''' In the Windows Forms designer, double-clicking the panel creates a handler for
    ''' Button2Clicked rather than the usual Click.
    ''' </summary>
    <DefaultEventAttribute("Button2Clicked")>
    Friend Class GradientPanel

        ''' <summary>
        ''' Rebuilt on every paint while DisplayGradient is on, and disposed straight after the
        ''' fill, so it holds no brush between paints.
        ''' </summary>
        Private gradientBackground As LinearGradientBrush
        Private gradientHighlight As LinearGradientBrush
        ''' <summary>
        ''' Recreated on each Vista paint; its five colors pair one-to-one with the five positions
        ''' in positionsVista.
        ''' </summary>
        Private blendVista As ColorBlend
        ''' <summary>
        ''' ColorBlend needs as many positions as colors, starting at 0 and ending at 1; this array
        ''' meets that for the five Vista colors.
        ''' </summary>
        Private positionsVista As Single()
        ''' <summary>
        ''' None places the image by both offsets from the top-left corner. The Bottom values
        ''' measure ImageOffsetY upward from the bottom edge.
        ''' </summary>
        Public Enum ImageAlignmentFlag
            None
            BottomLeft
            BottomCenter
            BottomRight
        End Enum
        ''' <summary>
        ''' Normal is a two-color gradient in GradientDirection. Vista is a horizontal five-stop
        ''' blend with a white gloss over the top half.
        ''' </summary>
        Public Enum GradientStyle
            Normal
            Vista
        End Enum
        ''' <summary>
        ''' Each event is raised from the matching button's Click handler, and sender is the button
        ''' itself, not the panel.
        ''' </summary>
        Public Event Button1Clicked(sender As Object, e As EventArgs)
        Public Event Button2Clicked(sender As Object, e As EventArgs)
        Public Event Button3Clicked(sender As Object, e As EventArgs)
        Public Sub New()
            MyBase.New()
            InitializeComponent()
            ' ResizeRedraw repaints the whole control on resize, so the gradient is rebuilt for
            ' the new size. AllPaintingInWmPaint with OptimizedDoubleBuffer paints off-screen in
            ' one pass, which avoids flicker because OnPaint covers the full surface.
            SetStyle(ControlStyles.ContainerControl Or
                     ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor Or
                     ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer, True)
            UpdateStyles()
            ' The middle color sits at 0.4, 0.5 and 0.6, so the central 20% of the width is a flat
            ' band. Left and right colors fade into it from the edges.
            positionsVista = {0.0F, 0.4F, 0.5F, 0.6F, 1.0F}
            ' Lays out the buttons once at construction, using whatever Width the control has at
            ' this point.
            UpdateButtonPositions()
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Quality settings apply to every layer drawn below. TextRenderingHint is taken from
            ' the property rather than the system setting.
            e.Graphics.CompositingQuality = CompositingQuality.HighQuality
            e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality
            e.Graphics.TextRenderingHint = _TextRenderingHint
            If (_displayGradient) Then
                If (PanelStyle = GradientStyle.Normal) Then
                    ' Normal style: the brush spans the full client rectangle from LeftColor to
                    ' RightColor along GradientDirection.
                    gradientBackground = New LinearGradientBrush(New Rectangle(0, 0, Width, Height), _LeftColor, _RightColor, _GradientDirection)
                Else
                    blendVista = New ColorBlend
                    blendVista.Colors = {_LeftColor, _middleColor, _middleColor, _middleColor, _RightColor}
                    blendVista.Positions = positionsVista
                    ' Vista style ignores GradientDirection: the brush always runs left to right
                    ' across Width. The two Black end colors are placeholders replaced by
                    ' InterpolationColors on the next line.
                    gradientBackground = New LinearGradientBrush(New Point(0, 0), New Point(Width, 0), Color.Black, Color.Black)
                    gradientBackground.InterpolationColors = blendVista
                End If
                ' The angle is in degrees and rotates the brush about the origin. Zero or negative
                ' values leave the gradient unrotated.
                If (_gradientAngle > 0) Then
                    gradientBackground.RotateTransform(_gradientAngle)
                End If
                e.Graphics.FillRectangle(gradientBackground, 0, 0, Width, Height)
                ' The brush is disposed as soon as the fill is done, since a new one is created on
                ' the next paint.
                gradientBackground.Dispose()
            End If
            ' Plain text layer: TextString is drawn aligned within a rectangle shifted 1 px right
            ' and 2 px taller than the control.
            If Not _Text Is Nothing AndAlso _Text.Length > 0 Then
                Dim formatString As New StringFormat
                formatString.Alignment = _horizontalAlignment
                formatString.LineAlignment = _verticalAlignment
                e.Graphics.DrawString(_Text, Font, New SolidBrush(_textColor), New RectangleF(1.0F, 0.0F, Width, Height + 2), formatString)
                ' Text3D draws a second, white copy offset 1 px left and 2 px up on top of the
                ' first, giving an embossed edge.
                If (_text3D) Then e.Graphics.DrawString(_Text, Font, New SolidBrush([Color].White), New RectangleF(-1, -2, Width, Height + 2), formatString)
            End If
            ' The title is drawn at TitleBodyOffsetX, TitleBodyOffsetY in TitleFont. Normal style
            ' colors it with TextColor; only Vista uses TitleColor.
            If _title.Length > 0 Then
                If PanelStyle = GradientStyle.Normal Then
                    e.Graphics.DrawString(_title, TitleFont, New SolidBrush(_textColor), _titleBodyOffsetX, _titleBodyOffsetY)
                Else
                    e.Graphics.DrawString(_title, TitleFont, New SolidBrush(_titleColor), _titleBodyOffsetX, _titleBodyOffsetY)
                End If
            End If
            If _body.Length > 0 Then
                ' The body sits below the title using the control's Font height, not TitleFont's.
                ' With defaults and Width 400: X = 74+10+0 = 84, Y = 10+Font.Height+10−5, wrap
                ' width = 400−0−74−15 = 311.
                e.Graphics.DrawString(_body, Font, New SolidBrush(_bodyColor), New RectangleF(_titleBodyOffsetX + 10 + _bodyOffsetX, _titleBodyOffsetY + Font.Height + 10 + _bodyOffsetY, Width - _bodyOffsetX - _titleBodyOffsetX - BodyWidthPadding, Height))
            End If
            If Not _image Is Nothing Then
                ' With None the image is drawn at its own size from the two offsets. The bottom
                ' alignments compute Y as Height − image height − ImageOffsetY.
                If (_imageAlignment = ImageAlignmentFlag.None) Then
                    e.Graphics.DrawImage(_image, New Rectangle(_imageOffsetX, _imageOffsetY, _image.Width, _image.Height))
                ElseIf (_imageAlignment = ImageAlignmentFlag.BottomLeft) Then
                    ' Example: Height 80, a 48 px image and the default offset 11 give Y =
                    ' 80−48−11 = 21, with X = 14.
                    e.Graphics.DrawImage(_image, _imageOffsetX, (Me.Height - _image.Height) - _imageOffsetY)
                ElseIf (_imageAlignment = ImageAlignmentFlag.BottomCenter) Then
                    ' BottomCenter ignores ImageOffsetX and centers with integer division. For
                    ' Width 300 and a 48 px image, X = 150−24 = 126.
                    e.Graphics.DrawImage(_image, (Me.Width \ 2) - (_image.Width \ 2), (Me.Height - _image.Height) - _imageOffsetY)
                ElseIf (_imageAlignment = ImageAlignmentFlag.BottomRight) Then
                    ' BottomRight keeps ImageOffsetX as the gap between the image's right edge and
                    ' the control's right edge.
                    e.Graphics.DrawImage(_image, (Me.Width - _image.Width) - _imageOffsetX, (Me.Height - _image.Height) - _imageOffsetY)
                End If
            End If
            ' The Vista gloss is drawn after the text and image, so it lies over them as well as
            ' over the gradient.
            If (_displayGradient AndAlso (PanelStyle = GradientStyle.Vista)) Then
                ' The brush fades vertically from white at HighlightAlpha to transparent over
                ' Height\2+8 px. The fill stops at Height\2−HighlightBottom, so the fade is cut
                ' before it reaches full transparency. Example: Height 60 gives a 38 px brush and
                ' a 26 px fill. HighlightAlpha must be within 0–255, or Color.FromArgb throws
                ' during paint.
                gradientHighlight = New LinearGradientBrush(New Rectangle(0, 0, Width, (Height \ 2) + 8), Color.FromArgb(HighlightAlpha, Color.White), Color.Transparent, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(gradientHighlight, 0, 0, Width, (Height \ 2) - HighlightBottom)
                gradientHighlight.Dispose()
            End If
            ' The overlay tints everything drawn so far except the borders. Zero disables it, and
            ' values above 255 make FromArgb throw.
            If (_overlayAlpha > 0) Then
                e.Graphics.FillRectangle(New SolidBrush([Color].FromArgb(_overlayAlpha, _overlayColour)), 0, 0, Me.Width, Me.Height)
            End If
            Select Case _borderStyle
                Case BorderStyle.None
                    'nothing
                Case BorderStyle.FixedSingle
                    ' Width−1 and Height−1 keep the right and bottom pen strokes inside the client
                    ' area.
                    e.Graphics.DrawRectangle(New Pen(_borderColor), 0, 0, Width - 1, Height - 1)
                ' Fixed3D draws top and left in BorderHighlight and right and bottom in
                ' BorderLowlight. With the default colors this gives a sunken edge.
                Case BorderStyle.Fixed3D
                    e.Graphics.DrawLine(New Pen(_borderHighlight), 0, 0, Width - 1, 0) 'top
                    e.Graphics.DrawLine(New Pen(_borderLowlight), Width - 1, 0, Width - 1, Height - 2) ' right
                    e.Graphics.DrawLine(New Pen(_borderLowlight), 0, Height - 1, Width - 1, Height - 1) ' bottom
                    e.Graphics.DrawLine(New Pen(_borderHighlight), 0, 0, 0, Height - 2) ' left
            End Select
            ' Both etched lines start 4 px left of the control and run 24 px past its width, so
            ' their end caps fall outside the visible area.
            If (_DisplayTopBorder) Then ControlPaint.DrawBorder3D(e.Graphics, -4, 0, Me.Width + 24, 0, Border3DStyle.Etched)
            ' The bottom border starts 2 px above the bottom with a height of 16, so only the top
            ' edge of the etched rectangle stays inside the control.
            If (_displayBottomBorder) Then ControlPaint.DrawBorder3D(e.Graphics, -4, Me.Height - 2, Me.Width + 24, 16, Border3DStyle.Etched)
        End Sub
        Private _LeftColor As Color = SystemColors.Control
        Public Property LeftColor As Color
            Get
                Return _LeftColor
            End Get
            Set(value As Color)
                _LeftColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Used only by the Vista style, where it fills the three middle stops of the blend.
        ''' </summary>
        Private _middleColor As Color = SystemColors.AppWorkspace
        <Browsable(True), Category(""), Description(""), DefaultValue(GetType(SystemColors), "AppWorkspace")>
        Public Property MiddleColor As Color
            Get
                Return _middleColor
            End Get
            Set(value As Color)
                _middleColor = value
                Invalidate()
            End Set
        End Property
        Private _RightColor As Color = SystemColors.ControlLightLight
        Public Property RightColor As Color
            Get
                Return _RightColor
            End Get
            Set(value As Color)
                _RightColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Alpha of the white gloss at the top of the Vista highlight.
        ''' </summary>
        Private _highlightAlpha As Integer = 200
        <Category(""), Browsable(True), Description("The strength of the highlight when PanelStyle is set to Vista. Range 0 - 255. Default is 200."), DefaultValue(200)>
        Public Property HighlightAlpha As Integer
            Get
                Return _highlightAlpha
            End Get
            Set(value As Integer)
                _highlightAlpha = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Pixels trimmed from the half-height gloss fill. Larger values shorten the gloss without
        ''' changing its fade.
        ''' </summary>
        Private _highlightBottom As Integer = 4
        <Category(""), Browsable(True), Description(""), DefaultValue(4)>
        Public Property HighlightBottom As Integer
            Get
                Return _highlightBottom
            End Get
            Set(value As Integer)
                _highlightBottom = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Applies only to the Normal style.
        ''' </summary>
        Private _GradientDirection As LinearGradientMode = LinearGradientMode.Horizontal
        Public Property GradientDirection As LinearGradientMode
            Get
                Return _GradientDirection
            End Get
            Set(value As LinearGradientMode)
                _GradientDirection = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Rotation of the background brush in degrees; it applies to both styles.
        ''' </summary>
        Private _gradientAngle As Integer = 0
        <Category("Appearance"), Browsable(True), Description(""), DefaultValue(0)>
        Public Property GradientAngle As Integer
            Get
                Return _gradientAngle
            End Get
            Set(value As Integer)
                _gradientAngle = value
                Invalidate()
            End Set
        End Property
        Private _overlayColour As Color = Color.White
        <Category(""), Browsable(True), Description(""), DefaultValue(GetType(Color), "White")>
        Public Property OverlayColour As Color
            Get
                Return _overlayColour
            End Get
            Set(value As Color)
                _overlayColour = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Alpha of the overlay tint. Zero skips the overlay entirely.
        ''' </summary>
        Private _overlayAlpha As Integer = 0
        <Category(""), Browsable(True), Description(""), DefaultValue(0)>
        Public Property OverlayAlpha As Integer
            Get
                Return _overlayAlpha
            End Get
            Set(value As Integer)
                _overlayAlpha = value
                Invalidate()
            End Set
        End Property
        Private _textShadowColor As Color = Color.Black
        <Category(""), Browsable(True), Description(""), DefaultValue(GetType(Color), "Black")>
        Public Property TextShadowColor As Color
            Get
                Return _textShadowColor
            End Get
            Set(value As Color)
                _textShadowColor = value
                Invalidate()
            End Set
        End Property
        Private _textColor As Color = Color.Black
        Public Property TextColor As Color
            Get
                Return _textColor
            End Get
            Set(ByVal value As Color)
                _textColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Kept apart from the inherited Control.Text, and exposed as TextString; only this field
        ''' is painted as the centered text.
        ''' </summary>
        Private _Text As String = ""
        Public Property TextString As String
            Get
                Return _Text
            End Get
            Set(ByVal value As String)
                _Text = value
                Invalidate()
            End Set
        End Property
        Private _panelStyle As GradientStyle = GradientStyle.Normal
        <Description("Gets or sets the style that the panel as a whole should be rendered in. Default is Normal."), DefaultValue(GetType(GradientStyle), "Normal"), Browsable(True), Category("")>
        Public Property PanelStyle As GradientStyle
            Get
                Return _panelStyle
            End Get
            Set(value As GradientStyle)
                _panelStyle = value
                Invalidate()
            End Set
        End Property
        Private _verticalAlignment As StringAlignment = StringAlignment.Center
        Public Property VerticalAlignment As StringAlignment
            Get
                Return _verticalAlignment
            End Get
            Set(ByVal value As StringAlignment)
                _verticalAlignment = value
                Invalidate()
            End Set
        End Property
        Private _horizontalAlignment As StringAlignment = StringAlignment.Center
        Public Property HorizontalAlignment As StringAlignment
            Get
                Return _horizontalAlignment
            End Get
            Set(ByVal value As StringAlignment)
                _horizontalAlignment = value
                Invalidate()
            End Set
        End Property
        Private _TextRenderingHint As TextRenderingHint = TextRenderingHint.SystemDefault
        Public Property TextRenderingHint As TextRenderingHint
            Get
                Return _TextRenderingHint
            End Get
            Set(ByVal value As TextRenderingHint)
                _TextRenderingHint = value
                Invalidate()
            End Set
        End Property
        Private _DisplayTopBorder As Boolean
        Public Property DisplayTopBorder As Boolean
            Get
                Return _DisplayTopBorder
            End Get
            Set(ByVal value As Boolean)
                _DisplayTopBorder = value
                Invalidate()
            End Set
        End Property
        Private _displayBottomBorder As Boolean
        Public Property DisplayBottomBorder As Boolean
            Get
                Return _displayBottomBorder
            End Get
            Set(ByVal value As Boolean)
                _displayBottomBorder = value
                Invalidate()
            End Set
        End Property
        Private _displayGradient As Boolean = True
        <Browsable(True), DefaultValue(True), Category(""), Description("")>
        Public Property DisplayGradient As Boolean
            Get
                Return _displayGradient
            End Get
            Set(ByVal value As Boolean)
                _displayGradient = value
                Invalidate()
            End Set
        End Property
        Private _text3D As Boolean
        Public Property Text3D As Boolean
            Get
                Return _text3D
            End Get
            Set(ByVal value As Boolean)
                _text3D = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Shared by the title and body: the title starts here, and the body X and width are both
        ''' derived from it.
        ''' </summary>
        Private _titleBodyOffsetX As Int32 = 74
        Public Property TitleBodyOffsetX As Int32
            Get
                Return _titleBodyOffsetX
            End Get
            Set(ByVal value As Int32)
                _titleBodyOffsetX = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' The title's top position. The body's Y is built on it plus the font height.
        ''' </summary>
        Private _titleBodyOffsetY As Int32 = 10
        Public Property TitleBodyOffsetY As Int32
            Get
                Return _titleBodyOffsetY
            End Get
            Set(ByVal value As Int32)
                _titleBodyOffsetY = value
                Invalidate()
            End Set
        End Property
        Private _titleColor As Color = Color.Black
        <Category(""), Browsable(True), Description(""), DefaultValue(GetType(Color), "Black")>
        Public Property TitleColor As Color
            Get
                Return _titleColor
            End Get
            Set(ByVal value As Color)
                _titleColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Used only for the title; body and plain text use the control's Font.
        ''' </summary>
        Private _titleFont As New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
        <Browsable(True), Description(""), DefaultValue(GetType(Font), "Arial"), Category("")>
        Public Property TitleFont As Font
            Get
                Return _titleFont
            End Get
            Set(ByVal value As Font)
                _titleFont = value
                Invalidate()
            End Set
        End Property
        Private _title As String = ""
        Public Property Title As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = value
                Invalidate()
            End Set
        End Property
        Private _body As String = ""
        Public Property Body As String
            Get
                Return _body
            End Get
            Set(ByVal value As String)
                ' Every "|" becomes a line break, so "Line one|Line two" paints as two lines and
                ' the getter returns the converted text. The value must not be Nothing, since
                ' Replace is called on it directly.
                _body = value.Replace("|", vbNewLine)
                Invalidate()
            End Set
        End Property
        Private _bodyOffsetX As Int32
        <Description(""), Browsable(True), Category(""), DefaultValue(0)>
        Public Property BodyOffsetX As Int32
            Get
                Return _bodyOffsetX
            End Get
            Set(value As Int32)
                _bodyOffsetX = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' The default of −5 pulls the body slightly up toward the title.
        ''' </summary>
        Private _bodyOffsetY As Int32 = -5
        <Description(""), DefaultValue(-5), Category(""), Browsable(True)>
        Public Property BodyOffsetY As Int32
            Get
                Return _bodyOffsetY
            End Get
            Set(value As Int32)
                _bodyOffsetY = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Right-hand margin subtracted from the body's wrap width.
        ''' </summary>
        Private _bodyWidthPadding As Int32 = 15
        <Description(""), Browsable(True), Category(""), DefaultValue(15)>
        Public Property BodyWidthPadding As Int32
            Get
                Return _bodyWidthPadding
            End Get
            Set(value As Int32)
                _bodyWidthPadding = value
                Invalidate()
            End Set
        End Property
        Private _bodyColor As Color = SystemColors.ControlText
        <Browsable(True), Category(""), Description(""), DefaultValue(GetType(SystemColors), "ControlText")>
        Public Property BodyColor As Color
            Get
                Return _bodyColor
            End Get
            Set(ByVal value As Color)
                _bodyColor = value
                Invalidate()
            End Set
        End Property
        Private _image As Image
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Distance from the left edge for None and BottomLeft, and from the right edge for
        ''' BottomRight. BottomCenter ignores it.
        ''' </summary>
        Private _imageOffsetX As Int32 = 14
        Public Property ImageOffsetX As Int32
            Get
                Return _imageOffsetX
            End Get
            Set(ByVal value As Int32)
                _imageOffsetX = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Distance from the top for None, and from the bottom for all bottom alignments.
        ''' </summary>
        Private _imageOffsetY As Int32 = 11
        Public Property ImageOffsetY As Int32
            Get
                Return _imageOffsetY
            End Get
            Set(ByVal value As Int32)
                _imageOffsetY = value
                Invalidate()
            End Set
        End Property
        Private _imageAlignment As ImageAlignmentFlag = ImageAlignmentFlag.None
        <Description(""), Browsable(True), Category(""), DefaultValue(GetType(ImageAlignmentFlag), "None")>
        Public Property ImageAlignment As ImageAlignmentFlag
            Get
                Return _imageAlignment
            End Get
            Set(value As ImageAlignmentFlag)
                _imageAlignment = value
                Invalidate()
            End Set
        End Property
        Private _borderHighlight As Color = SystemColors.ControlDark
        Public Property BorderHighlight As Color
            Get
                Return _borderHighlight
            End Get
            Set(value As Color)
                _borderHighlight = value
                ' Only the Fixed3D border uses this color, so other border styles skip the
                ' repaint.
                If (_borderStyle = BorderStyle.Fixed3D) Then Invalidate()
            End Set
        End Property
        Private _borderLowlight As Color = SystemColors.ControlLightLight
        Public Property BorderLowlight As Color
            Get
                Return _borderLowlight
            End Get
            Set(value As Color)
                _borderLowlight = value
                ' Only the Fixed3D border uses this color, so other border styles skip the
                ' repaint.
                If (_borderStyle = BorderStyle.Fixed3D) Then Invalidate()
            End Set
        End Property
        Private _button1Text As String = ""
        <Browsable(True), DefaultValue(""), Category(""), Description("This is typically the Cancel button.")>
        Public Property Button1Text As String
            Get
                Return _button1Text
            End Get
            Set(value As String)
                _button1Text = value
                ' An empty string hides the button. A non-empty one shows it with that caption
                ' before the row is laid out again.
                Button1.Visible = value.Length > 0
                Button1.Text = value
                UpdateButtonPositions()
            End Set
        End Property
        Private _button2Text As String = ""
        <Browsable(True), Description("This is typically the Save button."), DefaultValue(""), Category("")>
        Public Property Button2Text As String
            Get
                Return _button2Text
            End Get
            Set(value As String)
                _button2Text = value
                ' Same pattern as Button1Text: the caption sets visibility and the row is laid out
                ' again.
                Button2.Visible = value.Length > 0
                Button2.Text = value
                UpdateButtonPositions()
            End Set
        End Property
        Private _button3Text As String = ""
        <Browsable(True), Description("This is typically the Help button."), DefaultValue(""), Category("")>
        Public Property Button3Text As String
            Get
                Return _button3Text
            End Get
            Set(value As String)
                _button3Text = value
                ' Same pattern as Button1Text, for the leftmost button slot.
                Button3.Visible = value.Length > 0
                Button3.Text = value
                UpdateButtonPositions()
            End Set
        End Property
        Private _borderStyle As BorderStyle = BorderStyle.None
        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property
        Private _borderColor As Color = Color.Black
        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Lays the buttons out right to left, all at Top 7: Button1 6 px from the right edge,
        ''' Button2 5 px left of it, Button3 5 px left of that. Each step uses the widths, not the
        ''' visibility, so a hidden button still reserves its slot. Example: Width 400 and 75 px
        ''' buttons give Lefts 319, 239 and 159.
        ''' </summary>
        Private Sub UpdateButtonPositions()
            Button1.FlatStyle = FlatStyle.System
            Button2.FlatStyle = FlatStyle.System
            Button3.FlatStyle = FlatStyle.System
            ' Tab order starts at Button2, then Button1, then Button3.
            Button2.TabIndex = 0
            Button1.TabIndex = 1
            Button3.TabIndex = 3
            ' Makes sure each button is a child of this panel before its position is set relative
            ' to the panel's Width.
            Button1.Parent = Me
            Button2.Parent = Me
            Button3.Parent = Me
            Button1.Top = 7
            Button2.Top = 7
            Button3.Top = 7
            Button1.Left = Me.Width - Button1.Width - 6
            ' Right and Top anchors keep each button's gap to the right edge as the panel resizes.
            ' The Resize handler also reapplies the layout.
            Button1.Anchor = AnchorStyles.Right Or AnchorStyles.Top
            Button2.Left = Button1.Left - Button2.Width - 5
            Button2.Anchor = AnchorStyles.Right Or AnchorStyles.Top
            Button3.Left = Button2.Left - Button3.Width - 5
            Button3.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        End Sub
        ''' <summary>
        ''' Recomputes button positions from the new Width after every resize.
        ''' </summary>
        Private Sub GradientPanel_Resize(sender As Object, e As EventArgs) Handles Me.Resize
            UpdateButtonPositions()
        End Sub
        ''' <summary>
        ''' Forwards the button's click with the button as sender.
        ''' </summary>
        Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
            RaiseEvent Button1Clicked(sender, e)
        End Sub
        Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
            RaiseEvent Button2Clicked(sender, e)
        End Sub
        Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
            RaiseEvent Button3Clicked(sender, e)
        End Sub
    End Class
End Namespace
