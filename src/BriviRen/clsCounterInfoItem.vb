' Holds the settings of one counter shown on a monitor: which measurement it shows, where it is
' clipped from and drawn to, how its images overlap, and the text, font and colour used for it.
' The class is shaped for XmlSerializer. The Font and Color members are hidden from the serializer
' and are stored instead through the name, size, style and ARGB integer properties, which read or
' rebuild those same fields. The list properties keep their own list instances. Copy builds an
' independent duplicate, including a fresh Font.
Option Explicit On
Option Strict On

Imports BriviRen.clsCommon

Imports System.Environment
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Xml
Imports System.Xml.Serialization


Namespace BriviRen
    ''' <summary>
    ''' XmlRoot makes CounterInfo the element name when an item is serialized on its own; as an
    ''' entry of clsStyleInfo.CounterInfo, that property's element name is used instead.
    ''' </summary>
    <Xml.Serialization.XmlRoot("CounterInfo")> Public Class clsCounterInfoItem
#Region "メンバー変数"
        '// カウンター名
        Protected m_strCounterName As String = ""

        '// クリップ位置(自ウインドウ)
        Protected m_ptClipBaseRect As Rectangle = Rectangle.Empty

        '// クリップ位置(コピー元)
        Protected m_ptClipSourceRect As Rectangle = Rectangle.Empty

        '// クリップ形状(自ウインドウ)
        Protected m_objClipBasePoints As New List(Of Point)

        '// クリップ形状(コピー元)
        Protected m_objClipSourcePoints As New List(Of Point)

        '// カウンターカテゴリ
        Protected m_intCounterCateory As CounterCategoryType = CounterCategoryType.CPU_TYPE

        '// カウンター種別
        Protected m_intCounterType As CounterType = CounterType.CPU_NOW

        '// 描画スピード
        Protected m_intDrawSpeed As DrawSpeedType = DrawSpeedType.SPEED3

        '// 使用フラグ
        Protected m_blnUseFlag As Boolean = True

        '// ユーザーカウンター名
        Protected m_strUserCounter As String = ""

        '// ユーザーカウンター最大値フラグ
        Protected m_intUserCounterMaxValueFlag As MaxValueFlag = MaxValueFlag.FLEXIBLE

        '// ユーザーカウンター最大値
        Protected m_intUserCounterMaxValue As Integer = 0
        '// イメージグループID
        Protected m_intImageGropuId As Integer = 0

        '// イメージ数
        Protected m_intImageCount As Integer = 0

        '// 重なり指定
        Protected m_objCounterOverlap As New List(Of OverlapType)

        '// テキストフォーマット
        Protected m_strText As String = ""

        '// テキストフォント
        Protected m_objTextFont As Font = New Font("ＭＳ ゴシック", 10)

        '// テキストフォント色
        Protected m_clrFontColor As Color = Color.Black

        '// 先頭ゼロ表示
        Protected m_blnZeroSuppress As Boolean = True

#End Region

#Region "構造体"

#End Region

#Region "カウンター種別"

        '// 種別
        Public Enum CounterCategoryType
            '// ユーザー
            USER_TYPE = 1048576
            '// CPU
            CPU_TYPE = 2097152
            '// メモリ
            MEMORY_TYPE = 3145728
            '// ディスク
            DISK_TYPE = 4194304
            '// バッテリー
            BATTERY_TYPE = 5242880
            '// ネットワーク
            NETWORK_TYPE = 6291456
            '// テキスト
            TEXT_TYPE = 9437184
            '// 日付
            DATE_TYPE = 16777216
            '// 時刻
            TIME_TYPE = 17825792
        End Enum

        '// カウンター名
        Public Enum CounterType
            '// パーセントグラフマスク
            PERCENT_MASK = 1
            '// １カラムマスク
            COLUMN1_MASK = 2
            '// ２カラムマスク
            COLUMN2_MASK = 4
            '// ３カラムマスク
            COLUMN3_MASK = 8
            '// カスタムマスク
            CUSTUM_MASK = 16
            '// 文字列マスク
            TEXT_MASK = 32
            '// ループカウンター
            LOOP_COUNTER = &H1000000
            '// ユーザー
            USER_NOW = &H101001
            ''' <summary>
            ''' USER_AVE = &amp;H102001 shows the layout the members follow: the digits from
            ''' &amp;H100000 up match CounterCategoryType.USER_TYPE, and the lowest byte (1) matches
            ''' PERCENT_MASK, so an And with a mask member tells which mask a value carries.
            ''' </summary>
            USER_AVE = &H102001

            '// CPU
            CPU_NOW = &H201001
            CPU_AVE = &H202001
            ''' <summary>
            ''' The _C1, _C2 and _C3 members carry COLUMN1_MASK, COLUMN2_MASK and COLUMN3_MASK in
            ''' their lowest byte; for example, &amp;H203002 And COLUMN1_MASK (2) is nonzero, while
            ''' &amp;H203002 And PERCENT_MASK (1) is zero.
            ''' </summary>
            CPU_NOW_C1 = &H203002
            CPU_NOW_C2 = &H204004
            CPU_NOW_C3 = &H205008
            CPU_AVE_C1 = &H206002
            CPU_AVE_C2 = &H207004
            CPU_AVE_C3 = &H208008

            '// メモリ
            MEM_NOW = &H301001
            MEM_NOW_C1 = &H302002
            MEM_NOW_C2 = &H303004
            MEM_NOW_C3 = &H304008

            '// Disk
            DISK_NOW = &H401001
            DISK_AVE = &H402001
            DISKRD_NOW = &H403001
            DISKWR_NOW = &H404001
            DISK_NOW_C1 = &H405002
            DISK_NOW_C2 = &H406004
            DISK_NOW_C3 = &H407008
            DISK_AVE_C1 = &H408002
            DISK_AVE_C2 = &H409004
            DISK_AVE_C3 = &H40A008
            DISKRD_NOW_C1 = &H40B002
            DISKRD_NOW_C2 = &H40C004
            DISKRD_NOW_C3 = &H40D008
            DISKWR_NOW_C1 = &H40E002
            DISKWR_NOW_C2 = &H410004
            DISKWR_NOW_C3 = &H411008

            '// バッテリー
            BATTERY_NOW = &H501001
            BATTERY_NOW_C1 = &H502002
            BATTERY_NOW_C2 = &H503004
            BATTERY_NOW_C3 = &H504008

            '// ネットワーク
            NETWK_LAN1_RCVVALUE = &H601001
            NETWK_LAN1_RCVAVE = &H602001
            NETWK_LAN1_SNDVALUE = &H603001
            NETWK_LAN1_SNDAVE = &H604001
            NETWK_LAN2_RCVVALUE = &H605001
            NETWK_LAN2_RCVAVE = &H606001
            NETWK_LAN2_SNDVALUE = &H607001
            NETWK_LAN2_SNDAVE = &H608001

            '// テキスト
            TEXT_FIXED = &H901020
            ''' <summary>
            ''' Text-group members carry TEXT_MASK (&amp;H20) in their lowest byte, and TEXT_FIXED
            ''' through TEXT_BATTERY_NOW sit under TEXT_TYPE (&amp;H900000).
            ''' </summary>
            TEXT_USER_NOW = &H902020
            TEXT_USER_AVE = &H903020
            TEXT_CPU_NOW = &H904020
            TEXT_CPU_AVE = &H905020
            TEXT_MEM_NOW = &H906020
            TEXT_MEM_VALUE = &H907020
            TEXT_MEM_MAX = &H908020
            TEXT_DISK_NOW = &H909020
            TEXT_DISK_AVE = &H90A020
            TEXT_DISKRD_NOW = &H90B020
            TEXT_DISKWR_NOW = &H90C020
            TEXT_DATE_YYYY = &H90D020
            TEXT_DAE_YY = &H90E020
            TEXT_MONTH = &H910020
            TEXT_DAY = &H911020
            TEXT_WEEK = &H912020
            TEXT_AMPM = &H913020
            TEXT_HOUR12 = &H914020
            TEXT_HOUR24 = &H915020
            TEXT_MINUTE = &H916020
            TEXT_SECOND = &H917020
            TEXT_BATTERY_NOW = &H918020
            TEXT_LAN1_RCVVALUE = &H519020
            TEXT_LAN1_RCVAVE = &H520020
            TEXT_LAN1_RCVMAX = &H521020
            TEXT_LAN1_SNDVALUE = &H522020
            TEXT_LAN1_SNDAVE = &H523020
            TEXT_LAN1_SNDMAX = &H524020
            TEXT_LAN2_RCVVALUE = &H525020
            TEXT_LAN2_RCVAVE = &H526020
            TEXT_LAN2_RCVMAX = &H527020
            TEXT_LAN2_SNDVALUE = &H528020
            TEXT_LAN2_SNDAVE = &H529020
            TEXT_LAN2_SNDMAX = &H530020

            '// 日付
            DATE_YEAR_YY = &H1001010
            ''' <summary>
            ''' Date and time members without a column suffix carry CUSTUM_MASK (&amp;H10) in their
            ''' lowest byte, and their top digits match DATE_TYPE (&amp;H1000000) or TIME_TYPE
            ''' (&amp;H1100000).
            ''' </summary>
            DATE_MONTH_MM = &H1002010
            DATE_DAY_DD = &H1003010
            DATE_WEEK = &H1004010
            DATE_YEAR_C1 = &H1005002
            DATE_YEAR_C2 = &H1006004
            DATE_MOTH_C1 = &H1007002
            DATE_MOTH_C2 = &H1008004
            DATE_DAY_C1 = &H1009002
            DATE_DAY_C2 = &H1010004

            '// 時刻
            TIME_HOUR12 = &H1101010
            TIME_HOUR24 = &H1102010
            TIME_MINUTE = &H1103010
            TIME_SECOND = &H1104010
            TIME_HOUR_C1 = &H1105002
            TIME_HOUR_C2 = &H1106004
            TIME_MINUTE_C1 = &H1107002
            TIME_MINUTE_C2 = &H1108004
            TIME_SECOND_C1 = &H1109002
            TIME_SECOND_C2 = &H110A004

        End Enum
#End Region

#Region "描画スピード定数"

        ''' <summary>
        ''' DIRECT is 0, and SPEED1 to SPEED5 take the values 1 to 5; new items start at SPEED3.
        ''' </summary>
        Enum DrawSpeedType
            DIRECT = 0  'すぐ描画
            SPEED1 = 1
            SPEED2 = 2
            SPEED3 = 3
            SPEED4 = 4
            SPEED5 = 5
        End Enum

#End Region

#Region "カウンター使用状況"

        ''' <summary>
        ''' The members take implicit values FIXED = 0, MAXFIXED = 1 and FLEXIBLE = 2; new items
        ''' start at FLEXIBLE with UserCounterMaxValue set to 0.
        ''' </summary>
        Enum MaxValueFlag
            FIXED
            MAXFIXED
            FLEXIBLE
        End Enum

#End Region

        ''' <summary>
        ''' The members are None = 0, Overlap = 1 and Include = 2; CounterOverlap holds a list of
        ''' them, which Copy and the property setter both fill element by element.
        ''' </summary>
        Enum OverlapType
            None
            Overlap
            Include
        End Enum


#Region "コピー"

        ''' <summary>
        ''' Returns a new item that every field has been copied into, without sharing any list or
        ''' Font with this one, so later edits to either item, or disposing either, leave the other
        ''' intact.
        ''' </summary>
        Public Function Copy() As clsCounterInfoItem

            ' The new instance starts with its own default Font and empty lists, which the steps
            ' below replace or fill.
            Dim objInfo As New clsCounterInfoItem

            objInfo.CounterName = Me.CounterName

            objInfo.ClipBaseRect = Me.ClipBaseRect
            objInfo.ClipSourceRect = Me.ClipSourceRect

            ' Point is a value type, so adding each element gives the copy its own points in its
            ' own list rather than a shared list reference.
            objInfo.ClipBasePoints.Clear()
            For Each ptPoint As Point In Me.ClipBasePoints
                objInfo.ClipBasePoints.Add(ptPoint)
            Next

            objInfo.ClipSourcePoints.Clear()
            For Each ptPoint As Point In Me.ClipSourcePoints
                objInfo.ClipSourcePoints.Add(ptPoint)
            Next

            objInfo.Category = Me.Category
            objInfo.Type = Me.Type
            objInfo.UseFlag = Me.UseFlag

            objInfo.UserCounter = Me.UserCounter

            ' DrwaSpeed is the property name as spelled, and XmlSerializer uses property names as
            ' element names, so renaming it changes the stored XML format.
            objInfo.DrwaSpeed = Me.DrwaSpeed

            objInfo.UserCounterMaxValueFlag = Me.UserCounterMaxValueFlag
            objInfo.UserCounterMaxValue = Me.UserCounterMaxValue

            objInfo.ImageGroupId = Me.ImageGroupId
            objInfo.ImageCount = Me.ImageCount

            objInfo.CounterOverlap.Clear()

            For Each intOverlap As OverlapType In Me.CounterOverlap
                objInfo.CounterOverlap.Add(intOverlap)
            Next

            objInfo.Text = Me.Text

            ' The default Font made by the new instance is disposed here because the TextFont
            ' setter only swaps the reference and would otherwise drop it undisposed.
            objInfo.TextFont.Dispose()
            ' Clone returns Object, so CType is needed under Option Strict; the clone is a
            ' separate Font that each item can dispose on its own.
            objInfo.TextFont = CType(Me.TextFont.Clone, Font)

            ' FontColor carries the Color itself, including its named-colour identity, whereas
            ' going through FontColorRGB would carry only the ARGB number.
            objInfo.FontColor = Me.FontColor

            objInfo.ZeroSuppress = Me.ZeroSuppress

            Return objInfo

        End Function

#End Region

#Region "プロパティ"

        '// カウンター名
        Public Property CounterName() As String

            Get

                Return m_strCounterName

            End Get


            Set(ByVal Value As String)

                m_strCounterName = Value

            End Set

        End Property

        '// クリップ位置(自ウインドウ)
        Public Property ClipBaseRect() As Rectangle
            Get

                Return m_ptClipBaseRect

            End Get

            Set(ByVal Value As Rectangle)

                m_ptClipBaseRect = Value

            End Set
        End Property

        '// クリップ位置(コピー元)
        Public Property ClipSourceRect() As Rectangle

            Get

                Return m_ptClipSourceRect

            End Get

            Set(ByVal Value As Rectangle)

                m_ptClipSourceRect = Value

            End Set
        End Property

        '// クリップ形状(自ウインドウ)
        Public Property ClipBasePoints() As List(Of Point)

            Get

                Return m_objClipBasePoints

            End Get


            Set(ByVal Value As List(Of Point))

                ' The setter copies the elements into the existing list instead of keeping the
                ' caller's list, so later changes to the caller's list do not reach this item and
                ' references obtained from the getter stay valid; passing the item's own list
                ' clears it before the loop and leaves it empty.
                m_objClipBasePoints.Clear()

                For Each ptPoint As Point In Value
                    m_objClipBasePoints.Add(ptPoint)
                Next

            End Set

        End Property

        '// クリップ形状(コピー元)
        Public Property ClipSourcePoints() As List(Of Point)

            Get

                Return m_objClipSourcePoints

            End Get


            Set(ByVal Value As List(Of Point))

                ' This follows the same copy-into-own-list rule as ClipBasePoints, including the
                ' self-assignment case that ends with an empty list.
                m_objClipSourcePoints.Clear()

                For Each ptPoint As Point In Value
                    m_objClipSourcePoints.Add(ptPoint)
                Next

            End Set

        End Property

        '// カウンターカテゴリ
        Public Property Category() As CounterCategoryType

            Get

                Return m_intCounterCateory

            End Get


            Set(ByVal Value As CounterCategoryType)

                m_intCounterCateory = Value

            End Set

        End Property

        '// カウンター種別
        Public Property Type() As CounterType

            Get

                Return m_intCounterType

            End Get


            Set(ByVal Value As CounterType)

                ' Type is stored without being checked against Category, so keeping the two
                ' consistent (for example CPU_NOW with CPU_TYPE) is left to the caller.
                m_intCounterType = Value

            End Set

        End Property

        '// 描画スピードプロパティ
        Public Property DrwaSpeed() As DrawSpeedType
            Get
                Return m_intDrawSpeed
            End Get
            Set(ByVal Value As DrawSpeedType)
                m_intDrawSpeed = Value
            End Set
        End Property

        '// 使用フラグ
        Public Property UseFlag() As Boolean

            Get

                Return m_blnUseFlag

            End Get

            Set(ByVal Value As Boolean)

                m_blnUseFlag = Value

            End Set

        End Property

        '// ユーザーカウンター
        Public Property UserCounter() As String

            Get
                Return m_strUserCounter
            End Get
            Set(ByVal Value As String)
                m_strUserCounter = Value
            End Set

        End Property

        '// ユーザーカウンター最大値フラグ
        Public Property UserCounterMaxValueFlag() As MaxValueFlag
            Get
                Return m_intUserCounterMaxValueFlag
            End Get
            Set(ByVal Value As MaxValueFlag)
                m_intUserCounterMaxValueFlag = Value
            End Set
        End Property

        '// ユーザーカウンター最大値
        Public Property UserCounterMaxValue() As Integer
            Get
                Return m_intUserCounterMaxValue
            End Get
            Set(ByVal Value As Integer)
                m_intUserCounterMaxValue = Value
            End Set
        End Property


        '// イメージグループID
        Public Property ImageGroupId() As Integer

            Get

                Return m_intImageGropuId

            End Get

            Set(ByVal Value As Integer)

                m_intImageGropuId = Value

            End Set

        End Property

        '// イメージ数
        Public Property ImageCount() As Integer

            Get

                Return m_intImageCount

            End Get


            Set(ByVal Value As Integer)

                m_intImageCount = Value

            End Set

        End Property

        '// カウンター重なり
        Public Property CounterOverlap() As List(Of OverlapType)

            Get

                Return m_objCounterOverlap

            End Get


            Set(ByVal Value As List(Of OverlapType))

                ' This follows the same copy rule as the point lists; an empty Value leaves no
                ' overlaps, and passing the item's own list empties it.
                m_objCounterOverlap.Clear()

                For Each intOverlap As OverlapType In Value
                    m_objCounterOverlap.Add(intOverlap)
                Next
            End Set

        End Property

        '// テキストフォーマット
        Public Property Text() As String

            Get

                Return m_strText

            End Get


            Set(ByVal Value As String)

                m_strText = Value

            End Set

        End Property

        '// テキストフォントとサイズ
        <Xml.Serialization.XmlIgnore()> _
        Public Property TextFont() As Font

            Get

                Return m_objTextFont

            End Get

            Set(ByVal Value As Font)

                ' The setter stores the given Font object itself without disposing the one it
                ' replaces (Copy disposes it beforehand); from then on, the FontName, FontSize and
                ' FontStyle setters dispose that object when they rebuild the font.
                m_objTextFont = Value

            End Set

        End Property
        '// テキストフォントの名称
        Public Property FontName() As String
            Get
                ' FontName, FontSize and FontStyle are the serialized form of TextFont, which
                ' XmlIgnore hides; each getter reads one part of the current Font.
                Return m_objTextFont.Name
            End Get
            Set(ByVal value As String)
                ' The size and style are read before disposal so the rebuilt Font keeps them: with
                ' the default 10-point font, setting FontName gives a new 10-point Font of that
                ' name in the same style. A family the system lacks is substituted by the Font
                ' constructor, so FontName may then read back differently.
                Dim sngSize As Single = m_objTextFont.Size
                Dim styleFont As System.Drawing.FontStyle = m_objTextFont.Style
                'リソース解放
                m_objTextFont.Dispose()
                m_objTextFont = Nothing
                m_objTextFont = New Font(value, sngSize, styleFont)
            End Set
        End Property

        '// テキストフォントのサイズ
        Public Property FontSize() As Single
            Get
                Return m_objTextFont.Size
            End Get
            Set(ByVal value As Single)
                ' A size of zero or below makes the Font constructor throw after the old font has
                ' been disposed and the field set to Nothing.
                Dim strName As String = m_objTextFont.Name
                Dim styleFont As System.Drawing.FontStyle = m_objTextFont.Style
                'リソース解放
                m_objTextFont.Dispose()
                m_objTextFont = Nothing
                m_objTextFont = New Font(strName, value, styleFont)
            End Set
        End Property

        '// テキストフォントのスタイル
        Public Property FontStyle() As System.Drawing.FontStyle
            Get
                Return m_objTextFont.Style
            End Get
            Set(ByVal value As System.Drawing.FontStyle)
                ' Each of the three setters rebuilds the font from the other two current parts, so
                ' they can be applied in any order; for example, setting FontStyle to Bold on a
                ' 12-point font gives the same name at 12 points in bold.
                Dim name As String = m_objTextFont.Name
                Dim sngSize As Single = m_objTextFont.Size

                'リソース解放
                m_objTextFont.Dispose()
                m_objTextFont = Nothing
                m_objTextFont = New Font(name, sngSize, value)
            End Set
        End Property

        'フォント色
        <Xml.Serialization.XmlIgnore()> _
        Public Property FontColor() As Color
            Get
                Return m_clrFontColor
            End Get
            Set(ByVal value As Color)
                m_clrFontColor = value
            End Set
        End Property

        ''' <summary>
        ''' This is the serialized form of FontColor, which XmlIgnore hides from XmlSerializer.
        ''' </summary>
        Public Property FontColorRGB() As Integer
            Get
                ' ToArgb packs alpha into the top byte, so opaque colours come out negative as an
                ' Integer; Color.Black gives &HFF000000, which is -16777216.
                Return m_clrFontColor.ToArgb
            End Get
            Set(ByVal value As Integer)
                ' FromArgb rebuilds the colour from the number alone; the result has the same ARGB
                ' as a named colour such as Color.Black but does not compare equal to it with
                ' Color's = operator.
                m_clrFontColor = Color.FromArgb(value)
            End Set
        End Property

        '// 先頭ゼロ表示プロパティ
        Public Property ZeroSuppress() As Boolean
            Get
                Return m_blnZeroSuppress
            End Get
            Set(ByVal Value As Boolean)
                m_blnZeroSuppress = Value
            End Set
        End Property
#End Region

    End Class

End Namespace
