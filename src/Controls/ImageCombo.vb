' Draws each entry of a combo box as a gradient band with an optional picture and caption, for
' items stored as ImageComboItem objects. The DrawItem handler reads the item at the given index,
' fills its bounds, and adds divider lines. It then takes a picture from the item itself or from
' the control's ImageList through the item's ImageIndex, and writes the text after it.
' ImageComboItem only carries that data, and its ToString returns Text, which a combo box shows
' when no display member is set.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Controls
Partial Class ImageComboBox

    ''' <summary>
    ''' Shared by all items, each of which refers into it by ImageIndex; when it is Nothing, only
    ''' items' own Image values are drawn.
    ''' </summary>
    Private _imageList As ImageList
    <Category(""), Description(""), DefaultValue(GetType(ImageList), ""), Browsable(True)>
    Public Property ImageList() As ImageList
        Get
            Return _imageList
        End Get
        Set(ByVal value As ImageList)
            _imageList = value
        End Set
    End Property

    Private Sub ImageComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem

        ' An index of -1 means there is no item to draw, and Items(-1) below would fail.
        If e.Index = -1 Then Exit Sub

        Dim rectg As Rectangle = e.Bounds
        ' The cast requires every entry in Items to be an ImageComboItem.
        Dim item As ImageComboItem = CType(Items(e.Index), ImageComboItem)
        Dim lgb As LinearGradientBrush
        Dim itemColor As Color
        Dim stringstartAt As Integer = 2
        Dim lineColor As Color
        Dim textBrush As SolidBrush = New SolidBrush(Me.ForeColor)

        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        itemColor = Color.Gainsboro
        ' Selected or hot-tracked items start the gradient from the highlight color; all others
        ' start from Gainsboro.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Or (e.State And DrawItemState.HotLight) = DrawItemState.HotLight Then
            itemColor = SystemColors.Highlight
        End If
        ' The band fades horizontally from that color at the left edge to BackColor at the right.
        lgb = New LinearGradientBrush(rectg, itemColor, Me.BackColor, LinearGradientMode.Horizontal)
        e.Graphics.FillRectangle(lgb, rectg)
        lgb.Dispose()

        lineColor = Color.Gainsboro
        ' A faint line at alpha 64 of 255 across the top separates adjacent items.
        e.Graphics.DrawLine(New Pen(Color.FromArgb(64, lineColor)), rectg.X, rectg.Y, rectg.Width, rectg.Y)


        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' Only rows in the drop-down list get the highlight lines; the edit portion, flagged
            ' ComboBoxEdit, shows the gradient alone.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                e.Graphics.DrawLine(New Pen(Color.FromArgb(100, SystemColors.Highlight)), rectg.X, rectg.Y, rectg.Width, rectg.Y)
                e.Graphics.DrawLine(New Pen(Color.FromArgb(100, SystemColors.Highlight)), rectg.X, rectg.Y + rectg.Height - 1, rectg.Width, rectg.Y + rectg.Height - 1)
            End If
        End If

        ' An item's own Image comes first, else its ImageIndex in the ImageList.
        Dim image As Image = item.Image
        If image Is Nothing AndAlso _imageList IsNot Nothing AndAlso item.ImageIndex >= 0 Then image = _imageList.Images(item.ImageIndex)
        If Not image Is Nothing Then
            e.Graphics.DrawImage(image, rectg.X + 3, rectg.Y, image.Width, image.Height)
            ' Text is pushed past the picture, so a 16-pixel-wide image drawn at X+3 moves the
            ' text start from X+2 to X+21.
            stringstartAt += image.Width + 3
        End If


        ' Empty or missing text draws nothing, leaving only the band and any picture.
        If Not item.Text Is Nothing AndAlso item.Text.Length > 0 Then
            e.Graphics.DrawString(item.Text, Me.Font, textBrush, rectg.X + stringstartAt, rectg.Y + 1)
        End If

        textBrush.Dispose()
    End Sub

End Class

Class ImageComboItem

    ''' <summary>
    ''' -1 means no ImageList entry, because DrawItem only looks up indexes of 0 or more.
    ''' </summary>
    Private _imageIndex As Integer = -1
    <Category(""), Description(""), DefaultValue(-1), Browsable(True)>
    Public Property ImageIndex() As Integer
        Get
            Return _imageIndex
        End Get
        Set(ByVal value As Integer)
            _imageIndex = value
        End Set
    End Property


    ''' <summary>
    ''' When set, this is drawn instead of the ImageList entry at ImageIndex.
    ''' </summary>
    Private _image As Image
    <Browsable(True), Description(""), DefaultValue(GetType(Image), ""), Category("")>
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
        End Set
    End Property

    Private _text As String = ""
    <Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    ''' <summary>
    ''' Not used in drawing; it is an arbitrary value carried along with the item.
    ''' </summary>
    Private _data As Object
    <Category(""), DefaultValue(GetType(Object), ""), Browsable(True), Description("")>
    Public Property Data() As Object
        Get
            Return _data
        End Get
        Set(ByVal value As Object)
            _data = value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal text As String)
        Me.Text = text
    End Sub

    Public Sub New(ByVal text As String, ByVal image As Image)
        Me.Text = text
        Me.Image = image
    End Sub

    Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
        Me.Text = text
        Me.ImageIndex = imageIndex
    End Sub

    Public Overrides Function ToString() As String
        Return Me.Text
    End Function

End Class
End Namespace
