' Describes a whole monitor style: its name, image size, transparent colour, frame count, drawing
' style, tray icon, zoom and its list of clsCounterInfoItem entries, all serialized with
' XmlSerializer under the StyleInfo root. Color and Icon are hidden from the serializer and
' carried by an ARGB integer and by a string made with the StreamToString and StringToStream
' helpers. Copy builds an independent duplicate by copying each counter item, and
' CheckSupportVersion reports whether the stored Version string is one the code accepts.
Option Explicit On
Option Strict On
Imports BriviRen.clsCommon

Imports System.Environment
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Xml
Imports System.Xml.Serialization

Namespace BriviRen
    <Xml.Serialization.XmlRoot("StyleInfo")> Public Class clsStyleInfo

#Region "メンバ変数"

        '// データファイルバージョン
        Protected m_strVersion As String = "1.0.1"

        '// モニター名称
        Protected m_strMonitorName As String = "NewMonitor"

        '// モニターのサイズ
        Protected m_szImageSize As Size = Size.Empty

        '// 透明色
        Protected m_crTransmitColor As Color = Color.White            ' システムカラーの白

        '// イメージ数
        Protected m_intFrameNum As Integer = 5

        '// メモ
        Protected m_strMemo As String = ""

        '// 描画スタイルの種類
        Protected m_intDrawStyle As DrawStyleType = DrawStyleType.Need

        '//カウンター項目
        Protected m_objCounterInfo As New List(Of clsCounterInfoItem)

        Protected m_blnShowTaskTrayIcon As Boolean = True

        ''' <summary>
        ''' Nothing means no tray icon, and TaskTrayIconToString then yields an empty string.
        ''' </summary>
        Protected m_icoTaskTrayIcon As Icon = Nothing

        Private m_sngZoom As Single = 1

#End Region

#Region "定数"

        ''' <summary>
        ''' Full is 0 and Need is 1; new styles start at Need.
        ''' </summary>
        Enum DrawStyleType
            Full                'すべてのフレームを作成する
            Need                '必要な枚数分のフレームを作成する
        End Enum

        ''' <summary>
        ''' Version is not assigned here, so the copy carries the default "1.0.1". The tray icon
        ''' passes through TaskTrayIconToString, which gives the copy a new Icon object decoded at
        ''' 16x16, or Nothing when this style has none.
        ''' </summary>
        Public Function Copy() As clsStyleInfo

            '// インスタンス作成
            Dim objStyleInfo As New clsStyleInfo()

            '// モニター名称コピー
            objStyleInfo.MonitorName = Me.MonitorName

            '// モニターのサイズコピー
            objStyleInfo.ImageSize = Me.ImageSize

            '// 透明色コピー
            objStyleInfo.TransmitColor = Me.TransmitColor

            '// イメージ数コピー
            objStyleInfo.FrameNumber = Me.FrameNumber

            '// メモコピー
            objStyleInfo.Memo = Me.Memo

            '// 描画スタイルの種類コピー
            objStyleInfo.DrawStyle = Me.DrawStyle

            '// タスクトレイアイコン表示フラグコピー
            objStyleInfo.ShowTaskTrayIcon = Me.ShowTaskTrayIcon

            '// タスクトレイアイコンイメージコピー
            objStyleInfo.TaskTrayIconToString = Me.TaskTrayIconToString

            '// 表示倍率コピー
            objStyleInfo.Zoom = Me.Zoom

            '//カウンター項目
            For i As Integer = 0 To Me.CounterInfo.Count - 1

                ' Each item is duplicated with its own Copy, so the lists and fonts of the two
                ' styles stay independent; an empty CounterInfo leaves the copy's list empty.
                objStyleInfo.CounterInfo.Add(Me.CounterInfo(i).Copy)

            Next

            Return objStyleInfo

        End Function

#End Region

#Region "プロパティ"

        '// データファイルバージョン
        Public Property Version() As String
            Get
                Return m_strVersion
            End Get
            Set(ByVal Value As String)
                m_strVersion = Value
            End Set
        End Property

        '// モニター名称
        Public Property MonitorName() As String
            Get
                Return m_strMonitorName
            End Get
            Set(ByVal Value As String)
                m_strMonitorName = Value
            End Set
        End Property

        '// モニターのサイズ
        Public Property ImageSize() As Size

            Get
                Return m_szImageSize
            End Get

            Set(ByVal Value As Size)
                m_szImageSize = Value
            End Set

        End Property

        '// 透明色
        <Xml.Serialization.XmlIgnore()> _
        Public Property TransmitColor() As Color
            Get
                Return m_crTransmitColor
            End Get
            Set(ByVal Value As Color)
                m_crTransmitColor = Value
            End Set
        End Property

        '// 透明色
        Public Property TransmitColorRGB() As Integer
            Get
                Return m_crTransmitColor.ToArgb
            End Get
            Set(ByVal value As Integer)
                m_crTransmitColor = Color.FromArgb(value)
            End Set
        End Property

        '// イメージ数
        Public Property FrameNumber() As Integer
            Get
                Return m_intFrameNum
            End Get
            Set(ByVal Value As Integer)
                m_intFrameNum = Value
            End Set
        End Property

        '// メモ
        Public Property Memo() As String
            Get
                Return m_strMemo
            End Get
            Set(ByVal Value As String)
                m_strMemo = Value
            End Set
        End Property

        '// 描画スタイルの種類
        Public Property DrawStyle() As DrawStyleType
            Get
                Return m_intDrawStyle
            End Get
            Set(ByVal Value As DrawStyleType)
                m_intDrawStyle = Value
            End Set
        End Property

        '// カウンター項目プロパティ
        <Xml.Serialization.XmlElement()> _
        Public Property CounterInfo() As List(Of clsCounterInfoItem)
            Get
                ' XmlElement on this property writes each item as a CounterInfo element directly
                ' under StyleInfo, with no element wrapping the list.
                Return m_objCounterInfo
            End Get
            Set(ByVal Value As List(Of clsCounterInfoItem))
                ' Unlike the list setters of clsCounterInfoItem, this setter adopts the caller's
                ' list itself. The old list is cleared first, so anyone still holding it from the
                ' getter sees it emptied, and assigning the current list to itself leaves it
                ' empty.
                m_objCounterInfo.Clear()
                m_objCounterInfo = Nothing
                m_objCounterInfo = Value
            End Set
        End Property

        '// タスクトレイアイコン表示フラグ
        Public Property ShowTaskTrayIcon() As Boolean
            Get
                Return m_blnShowTaskTrayIcon
            End Get
            Set(ByVal Value As Boolean)
                m_blnShowTaskTrayIcon = Value
            End Set
        End Property

        Public Property Zoom() As Single
            Get
                Return m_sngZoom
            End Get

            Set(ByVal Value As Single)
                m_sngZoom = Value
            End Set
        End Property

        '// タスクトレイアイコン
        <Xml.Serialization.XmlIgnore()> _
        Public Property TaskTrayIcon() As Icon
            Get
                Return m_icoTaskTrayIcon
            End Get
            Set(ByVal Value As Icon)
                m_icoTaskTrayIcon = Value
            End Set
        End Property

        '// タスクトレイアイコン(String)
        Public Property TaskTrayIconToString() As String
            Get
                ' A missing icon is written as an empty string, which the setter below turns back
                ' into Nothing.
                If IsNothing(m_icoTaskTrayIcon) = True Then
                    Return String.Empty
                Else
                    Using objMemoryStream As New MemoryStream
                        ' Icon.Save writes the icon data into the stream, and StreamToString turns
                        ' that stream into the stored text.
                        m_icoTaskTrayIcon.Save(objMemoryStream)
                        Return CStr(StreamToString(objMemoryStream))
                    End Using
                End If
            End Get
            Set(ByVal Value As String)
                ' Any failure while decoding the string or building the icon is caught and leaves
                ' no icon, so a damaged string in a style file loses the icon rather than stopping
                ' the load.
                If Value.Length > 0 Then
                    Try
                        Using objStream As Stream = StringToStream(Value)
                            ' The 16x16 size tells Icon which image to pick from the data, and the
                            ' Using block disposes the stream once the Icon has been built.
                            m_icoTaskTrayIcon = New Icon(objStream, New Size(16, 16))
                        End Using
                    Catch ex As Exception
                        m_icoTaskTrayIcon = Nothing
                    End Try
                Else
                    m_icoTaskTrayIcon = Nothing
                End If
            End Set
        End Property

#End Region

#Region "バージョンチェック"

        ''' <summary>
        ''' The match is on exact strings: "1.0.1" through "1.0.3" pass, while "1.0.4", "1.0.10", an
        ''' empty string or Nothing return False.
        ''' </summary>
        Function CheckSupportVersion() As Boolean
            '// バージョンチェック。
            Select Case Version
                Case "1.0.1", "1.0.2", "1.0.3" : Return True
                Case Else : Return False
            End Select
        End Function

#End Region

    End Class

End Namespace
