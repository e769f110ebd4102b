' Describes a project for XML serialization: a version string, style information and a list of
' image groups. CheckSupportVersion tells whether the version is one the resource readers accept.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace BriviRen
<XmlRoot("ProjectInfo")> _
Public Class clsProjectInfo

    Protected m_strVersion As String
    Protected m_objImgGroup As List(Of clsImageGropuItem)
    Protected m_objStyleInfo As clsStyleInfo

    Public Sub New()

        ' A new project starts at version 1.0.1, one of the supported versions.
        m_strVersion = "1.0.1"
        m_objImgGroup = New List(Of clsImageGropuItem)
        m_objStyleInfo = New clsStyleInfo

    End Sub
    Public Property Version() As String
        Get
            Return m_strVersion
        End Get
        Set(ByVal value As String)
            m_strVersion = value
        End Set
    End Property
    Public Property StyleInfo() As clsStyleInfo
        Get
            Return m_objStyleInfo
        End Get
        Set(ByVal value As clsStyleInfo)
            m_objStyleInfo = value
        End Set
    End Property
    ''' <summary>
    ''' XmlElement without a name writes each group as a repeated ImageGroup element directly under
    ''' the root, with no wrapping list element.
    ''' </summary>
    <XmlElement()> _
    Public Property ImageGroup() As List(Of clsImageGropuItem)
        Get
            Return m_objImgGroup
        End Get
        Set(ByVal value As List(Of clsImageGropuItem))
            m_objImgGroup = value
        End Set
    End Property


    Public Function CheckSupportVersion() As Boolean

        ' Only these three exact strings pass; e.g. "1.0.0", or "1.0.1" with a trailing space,
        ' returns False.
        Select Case Version
            Case "1.0.1", "1.0.2", "1.0.3"
                Return True
        End Select

        Return False

    End Function

End Class
End Namespace
