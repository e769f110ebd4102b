' Holds image-list data in two XML-serializable classes. An item keeps a numeric ID, a name and a
' file path. A group keeps a name and its list of items. clsMonitorResource reads groups and items
' by index, so their order in the lists matters.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace BriviRen
<XmlRoot("ImageListItem")> _
Public Class clsImageListItem

    Protected m_intId As Integer
    Protected m_strImgName As String
    Protected m_strFilePath As String

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor. Strings start as empty text rather than
    ''' Nothing, so an element missing from the XML reads as empty text.
    ''' </summary>
    Public Sub New()

        m_intId = 0
        m_strImgName = ""
        m_strFilePath = ""

    End Sub


#Region "プロパティ"

    Public Property ID() As Integer
        Get
            Return m_intId
        End Get
        Set(ByVal value As Integer)
            m_intId = value
        End Set
    End Property
    Public Property ImageName() As String
        Get
            Return m_strImgName
        End Get
        Set(ByVal value As String)
            m_strImgName = value
        End Set
    End Property
    Public Property FilePath() As String
        Get
            Return m_strFilePath
        End Get
        Set(ByVal value As String)
            m_strFilePath = value
        End Set
    End Property

#End Region

End Class

<XmlRoot("ImageListGroupItem")> _
Public Class clsImageGropuItem

    Protected m_strGroupName As String
    Protected m_objImageList As List(Of clsImageListItem)

    ''' <summary>
    ''' Both constructors create an empty list, so ImageList is Nothing only if a caller assigns
    ''' Nothing through the setter.
    ''' </summary>
    Public Sub New()

        m_strGroupName = ""
        m_objImageList = New List(Of clsImageListItem)

    End Sub
    Public Sub New(ByVal strGroupName As String)

        m_strGroupName = strGroupName
        m_objImageList = New List(Of clsImageListItem)

    End Sub


#Region "プロパティ"

    Public Property GroupName() As String
        Get
            Return m_strGroupName
        End Get
        Set(ByVal value As String)
            m_strGroupName = value
        End Set
    End Property
    Public Property ImageList() As List(Of clsImageListItem)
        Get
            Return m_objImageList
        End Get
        Set(ByVal value As List(Of clsImageListItem))
            m_objImageList = value
        End Set
    End Property

#End Region

End Class
End Namespace
