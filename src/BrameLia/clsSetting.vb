' Holds the user settings that frmStartup loads from and saves to Setting.xml with XmlSerializer.
' The XmlRoot attribute names the root element Settings. Each public read/write property becomes
' one element named exactly as the property, so renaming a property changes the file format.
Imports System.Drawing

Namespace BrameLia
<System.Xml.Serialization.XmlRoot("Settings")> _
Public Class clsSetting


  Private m_strStyleFileName As String = ""
  Public Property StyleFileName() As String
    Get
      Return m_strStyleFileName
    End Get
    Set
      m_strStyleFileName = Value
    End Set
  End Property

  ''' <summary>
  ''' Point.Empty is (0,0), which is the position used when no settings file exists yet.
  ''' </summary>
  Private m_ptWindowsPos As System.Drawing.Point = Point.Empty
  Public Property WindowsPos() As Drawing.Point
    Get
      Return m_ptWindowsPos
    End Get
    Set(ByVal Value As Drawing.Point)
      m_ptWindowsPos = Value
    End Set
  End Property

  Private m_blnTopMost As Boolean = False
  Public Property TopMost() As Boolean
    Get
      Return m_blnTopMost
    End Get
    Set(ByVal Value As Boolean)
      m_blnTopMost = Value
    End Set
  End Property

  Private m_blnDrawBeforeClear As Boolean = False
  ''' <summary>
  ''' The lowercase "c" in this property name is also the XML element name, so existing files depend
  ''' on this exact spelling.
  ''' </summary>
  Public Property DrawBeforeclear() As Boolean
    Get
      Return m_blnDrawBeforeClear
    End Get
    Set(ByVal Value As Boolean)
      m_blnDrawBeforeClear = Value
    End Set
  End Property

End Class
End Namespace
