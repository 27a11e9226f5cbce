' Describes one UI language for XML serialization: display and culture names, text direction,
' author, and five lists of named translation items. The Get functions scan one list each, from
' the start. The first item whose Name equals the requested name wins, and its text is
' escape-decoded. When nothing matches, they return the caller's default text, decoded the same
' way. FileName is excluded from the XML, so it holds a value only when code assigns it.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace Types.Language
  <Serializable>
  Public Class Language

#Region "Declarations"

    Private _appVersion As String = Application.ProductVersion.Substring(0, 4)
    <Category(""), Description(""), Browsable(True)>
    Public Property AppVersion() As String
      Get
        Return _appVersion
      End Get
      Set(value As String)
        _appVersion = value
      End Set
    End Property

    Private _name As String = ""
    <Category(""), Description(""), Browsable(True)>
    Public Property Name() As String
      Get
        Return _name
      End Get
      Set(value As String)
        _name = value
      End Set
    End Property

    Private _nameNative As String = ""
    <Category(""), Description(""), Browsable(True)>
    Public Property NameNative() As String
      Get
        Return _nameNative
      End Get
      Set(value As String)
        _nameNative = value
      End Set
    End Property

    Private _nameCulture As String = ""
    <Category(""), Description(""), Browsable(True)>
    Public Property NameCulture() As String
      Get
        Return _nameCulture
      End Get
      Set(value As String)
        _nameCulture = value
      End Set
    End Property

    Private _notes As String = ""
    <Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property Notes() As String
      Get
        Return _notes
      End Get
      Set(value As String)
        _notes = value
      End Set
    End Property

    Private _rightToLeft As Windows.Forms.RightToLeft = Windows.Forms.RightToLeft.No
    <Category(""), Description(""), Browsable(True)>
    Public Property RightToLeft() As Windows.Forms.RightToLeft
      Get
        Return _rightToLeft
      End Get
      Set(value As Windows.Forms.RightToLeft)
        _rightToLeft = value
      End Set
    End Property

    ''' <summary>
    ''' A fresh Author is created for each instance, so Author is not Nothing unless the setter
    ''' assigns Nothing.
    ''' </summary>
    Private _author As New Author
    <Category(""), Description(""), Browsable(True)>
    Public Property Author() As Author
      Get
        Return _author
      End Get
      Set(value As Author)
        _author = value
      End Set
    End Property

    Private _commonStrings As New List(Of Item)
    <Category(""), Description(""), Browsable(True)>
    Public Property CommonStrings() As List(Of Item)
      Get
        Return _commonStrings
      End Get
      Set(value As List(Of Item))
        _commonStrings = value
      End Set
    End Property

    Private _controlStrings As New List(Of Item)
    <Category(""), Description(""), Browsable(True)>
    Public Property ControlStrings() As List(Of Item)
      Get
        Return _controlStrings
      End Get
      Set(value As List(Of Item))
        _controlStrings = value
      End Set
    End Property

    Private _controlStateStrings As New List(Of Item)
    <Category(""), Description(""), Browsable(True)>
    Public Property ControlStateStrings() As List(Of Item)
      Get
        Return _controlStateStrings
      End Get
      Set(value As List(Of Item))
        _controlStateStrings = value
      End Set
    End Property

    Private _messageStrings As New List(Of Item)
    <Category(""), Description(""), Browsable(True)>
    Public Property MessageStrings() As List(Of Item)
      Get
        Return _messageStrings
      End Get
      Set(value As List(Of Item))
        _messageStrings = value
      End Set
    End Property

    Private _tooltipStrings As New List(Of Item)
    <Category(""), Description(""), Browsable(True)>
    Public Property TooltipStrings() As List(Of Item)
      Get
        Return _tooltipStrings
      End Get
      Set(value As List(Of Item))
        _tooltipStrings = value
      End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps FileName out of serialized output; deserialized objects therefore start with
    ''' an empty FileName.
    ''' </summary>
    Private _fileName As String = ""
    <XmlIgnore(), Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property FileName() As String
      Get
        Return _fileName
      End Get
      Set(value As String)
        _fileName = value
      End Set
    End Property

#End Region

#Region "GetItem"

    ''' <summary>
    ''' Searches the control strings, the same list GetControlString uses, so both return identical
    ''' results for the same arguments.
    ''' </summary>
    Friend Function GetString(name As String, ByVal defaultText As String) As String
      For Each item As Types.Language.Item In _controlStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      ' defaultText must not be Nothing, because DecodeTags calls Replace on it.
      Return DecodeTags(defaultText)
    End Function
    Friend Function GetControlString(name As String, ByVal defaultText As String) As String
      For Each item As Types.Language.Item In _controlStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      Return DecodeTags(defaultText)
    End Function
    ''' <summary>
    ''' Takes no default. A missing name yields a readable notice that includes the name, so gaps
    ''' show up in the UI instead of as blank text.
    ''' </summary>
    Friend Function GetControlStateString(name As String) As String
      For Each item As Types.Language.Item In _controlStateStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      Return DecodeTags("Translation string not found. String name: " & name)
    End Function
    Friend Function GetCommonString(name As String, ByVal defaultText As String) As String
      For Each item As Types.Language.Item In _commonStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      Return DecodeTags(defaultText)
    End Function
    Friend Function GetMessageString(name As String, ByVal defaultText As String) As String
      For Each item As Types.Language.Item In _messageStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      Return DecodeTags(defaultText)
    End Function
    Friend Function GetTooltipString(name As String, ByVal defaultText As String) As String
      For Each item As Types.Language.Item In _tooltipStrings
        If item.Name = name Then Return DecodeTags(item.Text)
      Next
      Return DecodeTags(defaultText)
    End Function
    ''' <summary>
    ''' VB strings have no escape sequences, so "\n" here is a backslash followed by n. For example,
    ''' "A\nB" becomes A, then CR LF, then B.
    ''' </summary>
    Private Function DecodeTags(text As String) As String
      Return text.Replace("\n", vbCrLf).Replace("\t", vbTab)
    End Function

#End Region

  End Class
End Namespace
