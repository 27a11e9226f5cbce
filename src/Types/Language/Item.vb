' Represents one translation entry: Name is the lookup key and Text the translated value. When
' serialized to XML, both become attributes.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace Types.Language
  <Serializable>
  Public Class Item

#Region "Declarations"

    Private _name As String = ""
    <XmlAttribute(), Category(""), Description(""), Browsable(True)>
    Public Property Name() As String
      Get
        Return _name
      End Get
      Set(value As String)
        _name = value
      End Set
    End Property

    Private _text As String = ""
    ''' <summary>
    ''' Text may contain the literal sequences \n and \t, which Language.DecodeTags expands when the
    ''' entry is read.
    ''' </summary>
    <XmlAttribute(), Category(""), Description(""), Browsable(True)>
    Public Property Text() As String
      Get
        Return _text
      End Get
      Set(value As String)
        _text = value
      End Set
    End Property

#End Region

  End Class
End Namespace
