' Holds the author details of a language definition: name, website and email. Each is a
' serializable string that starts empty, and a Language reaches it through its Author property.
Imports System.ComponentModel

Namespace Types.Language
  <Serializable>
  Public Class Author

#Region "Declarations"

    Private _name As String = ""
    ''' <summary>
    ''' DefaultValue("") matches the field's starting value, so a property grid treats an untouched
    ''' field as the default.
    ''' </summary>
    <Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property Name() As String
      Get
        Return _name
      End Get
      Set(value As String)
        _name = value
      End Set
    End Property

    Private _website As String = ""
    <Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property Website() As String
      Get
        Return _website
      End Get
      Set(value As String)
        _website = value
      End Set
    End Property

    Private _email As String = ""
    <Category(""), Description(""), DefaultValue(""), Browsable(True)>
    Public Property Email() As String
      Get
        Return _email
      End Get
      Set(value As String)
        _email = value
      End Set
    End Property

#End Region

  End Class
End Namespace
