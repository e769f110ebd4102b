' Shared helpers built around clsCounterInfoItem types. A shared constructor runs once and stores
' up to two non-loopback network interface instance names from the performance counters. The label
' lookups and category lists then read those two slots, so LAN counter types appear only when the
' matching slot is filled. Other members map counter types, categories and draw speeds to Japanese
' labels, build message text from a format string, copy a set number of bytes between streams, and
' fit a number into five characters with a K, M or G unit. StreamToString writes a stream as hex
' text with lowercase letters marking runs of equal bytes, and StringToStream reads that text back
' into a MemoryStream; both wrap any failure in an ApplicationException whose message comes from
' GetMessage.
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Text
Imports System.IO

Namespace BriviRen
    ''' <summary>
    ''' 共通処理をまとめたクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class clsCommon
        ''' <summary>
        ''' Two slots of network interface instance names, set once by the shared constructor. Slot
        ''' 0 feeds the LAN1 types and slot 1 the LAN2 types. An empty string in a slot means no
        ''' adapter was stored for it, and NetworkInstans, CounterTypeToName and GetCategoryList all
        ''' read or test these slots.
        ''' </summary>
        Private Shared m_strNetworkInstans() As String       ''' <summary>NIC２枚まで対応</summary>

        ''' -------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' 共有クラス 処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' -------------------------------------------------------------------------------------------------------
        Shared Sub New()
            ' The shared constructor runs once, before any shared member is first used, so every
            ' lookup below sees the slots already set. The variable is declared outside the Try so
            ' the Finally block can reach it.
            Dim objCategory As PerformanceCounterCategory = Nothing

            ' Both slots are set to empty first, so a slot for which no adapter is found reads as
            ' empty.
            ReDim m_strNetworkInstans(1)
            m_strNetworkInstans(0) = String.Empty
            m_strNetworkInstans(1) = String.Empty

            Try
                ' インスタンス名取得
                objCategory = New PerformanceCounterCategory("Network Interface", ".")
                Dim instanceArry() As String = objCategory.GetInstanceNames()
                Dim idx As Integer = 0
                For Each instance As String In instanceArry
                    ' Stops once both slots are filled; later instances are ignored even if they
                    ' are not loopback.
                    If idx >= 2 Then
                        Exit For
                    End If
                    ' IndexOf is case-sensitive here, so only names containing "Loopback" in this
                    ' exact case are skipped. A skipped name does not advance idx, so the next
                    ' usable name takes the same slot: names A, "Loopback X", B put A in slot 0
                    ' and B in slot 1.
                    If instance.IndexOf("Loopback") < 0 Then
                        m_strNetworkInstans(idx) = instance
                        idx = idx + 1
                    End If
                Next

            Catch ex As Exception
                '' [JSM_E001L01]インスタンス名の取得に失敗しました。%1 
                m_strNetworkInstans(0) = String.Empty
                ' Together with the line above, this clears both slots. An error partway through
                ' the loop therefore leaves no half-filled pair, and every LAN counter type is
                ' then left out of the lists and labels.
                m_strNetworkInstans(1) = String.Empty

            Finally
                Try
                    ' Only drops the reference to the category object.
                    If IsNothing(objCategory) = False Then
                        objCategory = Nothing
                    End If
                Catch ex As Exception
                    '' エラーは発生しないが発生しても無視する（何もしない）
                End Try

            End Try

        End Sub

        ''' -------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Public関数 [Get] NetworkInstance 取得処理リスト（読み取り専用）
        ''' </summary>
        ''' <param name="p_intIndex">
        '''   インデックス。
        ''' </param>
        ''' <value></value>
        ''' <remarks>
        ''' 第１引数には値を入れない事である値を返します。<br/>
        ''' 値の設定は、共有コンストラクタで初期化処理時です。
        ''' </remarks>
        ''' -------------------------------------------------------------------------------------------------------
        Public Shared ReadOnly Property NetworkInstans(ByVal p_intIndex As Integer) As String
            Get
                ' Valid indexes are 0 and 1; any other index throws IndexOutOfRangeException from
                ' the array access. An empty result means no adapter was stored for that slot.
                NetworkInstans = m_strNetworkInstans(p_intIndex)
            End Get
        End Property

        ''' -------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Public関数 カウンタタイプから名称取得処理 
        ''' </summary>
        ''' <param name="intCounterType">
        ''' 　カウンタタイプ　INT型
        ''' </param>
        ''' <returns>名称　STRING型</returns>
        ''' <remarks></remarks>
        ''' -------------------------------------------------------------------------------------------------------
        Public Shared Function CounterTypeToName(ByVal intCounterType As clsCounterInfoItem.CounterType) As String
            ' Default result, so any counter type not matched below yields an empty string.
            CounterTypeToName = ""

            ' Holds an instance name padded with spaces, so Substring can cut a fixed width even
            ' from a short name.
            Dim strID As String

            Select Case intCounterType
                Case clsCounterInfoItem.CounterType.USER_NOW
                    Return "ユーザ定義（0%～100%）"

                Case clsCounterInfoItem.CounterType.USER_AVE
                    Return "ユーザ定義平均（0%～100%）"

                Case clsCounterInfoItem.CounterType.CPU_NOW
                    Return "ＣＰＵ使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.CPU_AVE
                    Return "ＣＰＵ使用率平均（0%～100%）"

                Case clsCounterInfoItem.CounterType.CPU_NOW_C1
                    Return "ＣＰＵ使用率（99X）"

                Case clsCounterInfoItem.CounterType.CPU_NOW_C2
                    Return "ＣＰＵ使用率（9X9）"

                Case clsCounterInfoItem.CounterType.CPU_NOW_C3
                    Return "ＣＰＵ使用率（X99）"

                Case clsCounterInfoItem.CounterType.CPU_AVE_C1
                    Return "ＣＰＵ平均使用率（99X）"

                Case clsCounterInfoItem.CounterType.CPU_AVE_C2
                    Return "ＣＰＵ平均使用率（9X9）"

                Case clsCounterInfoItem.CounterType.CPU_AVE_C3
                    Return "ＣＰＵ平均使用率（X99）"

                Case clsCounterInfoItem.CounterType.MEM_NOW
                    Return "メモリ空容量（0%～100%）"

                Case clsCounterInfoItem.CounterType.MEM_NOW_C1
                    Return "メモリ空容量（99X）"

                Case clsCounterInfoItem.CounterType.MEM_NOW_C2
                    Return "メモリ空容量（9X9）"

                Case clsCounterInfoItem.CounterType.MEM_NOW_C3
                    Return "メモリ空容量（X99）"

                Case clsCounterInfoItem.CounterType.DISK_NOW
                    Return "ディスク使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.DISK_AVE
                    Return "ディスク平均使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.DISKRD_NOW
                    Return "ディスク読込使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.DISKWR_NOW
                    Return "ディスク書込使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.DISK_NOW_C1
                    Return "ディスク使用率（99X）"

                Case clsCounterInfoItem.CounterType.DISK_NOW_C2
                    Return "ディスク使用率（9X9）"

                Case clsCounterInfoItem.CounterType.DISK_NOW_C3
                    Return "ディスク使用率（X99）"

                Case clsCounterInfoItem.CounterType.DISK_AVE_C1
                    Return "ディスク平均使用率（99X）"

                Case clsCounterInfoItem.CounterType.DISK_AVE_C2
                    Return "ディスク平均使用率（9X9）"

                Case clsCounterInfoItem.CounterType.DISK_AVE_C3
                    Return "ディスク平均使用率（X99）"

                Case clsCounterInfoItem.CounterType.DISKRD_NOW_C1
                    Return "ディスク読込使用率（99X）"

                Case clsCounterInfoItem.CounterType.DISKRD_NOW_C2
                    Return "ディスク読込使用率（9X9）"

                Case clsCounterInfoItem.CounterType.DISKRD_NOW_C3
                    Return "ディスク読込使用率（X99）"

                Case clsCounterInfoItem.CounterType.DISKWR_NOW_C1
                    Return "ディスク書込使用率（99X）"

                Case clsCounterInfoItem.CounterType.DISKWR_NOW_C2
                    Return "ディスク書込使用率（9X9）"

                Case clsCounterInfoItem.CounterType.DISKWR_NOW_C3
                    Return "ディスク書込使用率（X99）"

                Case clsCounterInfoItem.CounterType.DATE_YEAR_YY
                    Return "日付（0～99年）"

                Case clsCounterInfoItem.CounterType.DATE_MONTH_MM
                    Return "日付（0:1月～11:12月）"

                Case clsCounterInfoItem.CounterType.DATE_DAY_DD
                    Return "日付（0:1日～30:31日）"

                Case clsCounterInfoItem.CounterType.DATE_WEEK
                    Return "日付（0:日～6:土）"

                Case clsCounterInfoItem.CounterType.DATE_YEAR_C1
                    Return "日付（0～9:999X年）"

                Case clsCounterInfoItem.CounterType.DATE_YEAR_C2
                    Return "日付（0～9:99X9年）"

                Case clsCounterInfoItem.CounterType.DATE_MOTH_C1
                    Return "日付（0～9:9X月）"

                Case clsCounterInfoItem.CounterType.DATE_MOTH_C2
                    Return "日付（0～9:X9月）"

                Case clsCounterInfoItem.CounterType.DATE_DAY_C1
                    Return "日付（0～9:9X日）"

                Case clsCounterInfoItem.CounterType.DATE_DAY_C2
                    Return "日付（0～9:X9日）"

                Case clsCounterInfoItem.CounterType.TIME_HOUR12
                    Return "時間（0～11時）"

                Case clsCounterInfoItem.CounterType.TIME_HOUR24
                    Return "時間（0～23時）"

                Case clsCounterInfoItem.CounterType.TIME_MINUTE
                    Return "時間（0～59分）"

                Case clsCounterInfoItem.CounterType.TIME_SECOND
                    Return "時間（0～59秒）"

                Case clsCounterInfoItem.CounterType.TIME_HOUR_C1
                    Return "時間（0～9:9X時）"

                Case clsCounterInfoItem.CounterType.TIME_HOUR_C2
                    Return "時間（0～9:X9時）"

                Case clsCounterInfoItem.CounterType.TIME_MINUTE_C1
                    Return "時間（0～9:9X分）"

                Case clsCounterInfoItem.CounterType.TIME_MINUTE_C2
                    Return "時間（0～9:X9分）"

                Case clsCounterInfoItem.CounterType.TIME_SECOND_C1
                    Return "時間（0～9:9X秒）"

                Case clsCounterInfoItem.CounterType.TIME_SECOND_C2
                    Return "時間（0～9:X9秒）"

                Case clsCounterInfoItem.CounterType.TEXT_FIXED
                    Return "テキスト・固定"

                Case clsCounterInfoItem.CounterType.TEXT_USER_NOW
                    Return "テキスト・ユーザ定義"

                Case clsCounterInfoItem.CounterType.TEXT_USER_AVE
                    Return "テキスト・ユーザ定義平均"

                Case clsCounterInfoItem.CounterType.TEXT_CPU_NOW
                    Return "テキスト・ＣＰＵ使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_CPU_AVE
                    Return "テキスト・ＣＰＵ平均使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_MEM_NOW
                    Return "テキスト・メモリ空容量率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_MEM_VALUE
                    Return "テキスト・メモリ空容量（Byte）"

                Case clsCounterInfoItem.CounterType.TEXT_MEM_MAX
                    Return "テキスト・メモリ容量（Byte）"

                Case clsCounterInfoItem.CounterType.TEXT_DISK_NOW
                    Return "テキスト・ディスク使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_DISK_AVE
                    Return "テキスト・ディスク平均使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_DISKRD_NOW
                    Return "テキスト・ディスク読込使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_DISKWR_NOW
                    Return "テキスト・ディスク書込使用率（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_DATE_YYYY
                    Return "テキスト・日付（0～9999年）"

                Case clsCounterInfoItem.CounterType.TEXT_DAE_YY
                    Return "テキスト・日付（0～99年）"

                Case clsCounterInfoItem.CounterType.TEXT_MONTH
                    Return "テキスト・日付（1月～12月）"

                Case clsCounterInfoItem.CounterType.TEXT_DAY
                    Return "テキスト・日付（1日～31日）"

                Case clsCounterInfoItem.CounterType.TEXT_WEEK
                    Return "テキスト・日付（日～土）"

                Case clsCounterInfoItem.CounterType.TEXT_AMPM
                    Return "テキスト・時間（AM or PM）"

                Case clsCounterInfoItem.CounterType.TEXT_HOUR12
                    Return "テキスト・時間（0～11時）"

                Case clsCounterInfoItem.CounterType.TEXT_HOUR24
                    Return "テキスト・時間（0～23時）"

                Case clsCounterInfoItem.CounterType.TEXT_MINUTE
                    Return "テキスト・時間（0～59分）"

                Case clsCounterInfoItem.CounterType.TEXT_SECOND
                    Return "テキスト・時間（0～59秒）"

                Case clsCounterInfoItem.CounterType.TEXT_BATTERY_NOW
                    Return "テキスト・バッテリ容量（0%～100%）"

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVVALUE
                    ' The LAN1 text types read slot 0 and return empty when it is empty. This
                    ' matches GetCategoryList, which leaves these types out in that case.
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        ' Padding with 20 spaces and then taking 20 characters gives a field
                        ' exactly 20 wide. A 3-character name "abc" becomes "abc" plus 17 spaces,
                        ' and a 30-character name is cut to its first 20.
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVAVE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]平均受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVMAX
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]最大受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDVALUE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDAVE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]平均送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDMAX
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(20)
                        Return String.Format("テキスト・LAN1[{0}]最大送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVVALUE
                    ' The LAN2 text types use slot 1 in the same way, with the same 20-character
                    ' field.
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVAVE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]平均受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVMAX
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]最大受信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDVALUE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDAVE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]平均送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDMAX
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(20)
                        Return String.Format("テキスト・LAN2[{0}]最大送信量（Byte）", strID.Substring(0, 20))
                    End If

                Case clsCounterInfoItem.CounterType.BATTERY_NOW
                    Return "バッテリ容量（0%～100%）"

                Case clsCounterInfoItem.CounterType.BATTERY_NOW_C1
                    Return "バッテリ容量（99X）"

                Case clsCounterInfoItem.CounterType.BATTERY_NOW_C2
                    Return "バッテリ容量（9X9）"

                Case clsCounterInfoItem.CounterType.BATTERY_NOW_C3
                    Return "バッテリ容量（X99）"

                Case clsCounterInfoItem.CounterType.NETWK_LAN1_RCVVALUE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        ' The network-rate labels pad with 30 spaces and keep 25 characters, a
                        ' wider field than the text types. A 10-character name gets 15 trailing
                        ' spaces, and a 40-character name keeps only its first 25.
                        strID = m_strNetworkInstans(0) + Space(30)
                        Return String.Format("LAN1[{0}]受信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN1_RCVAVE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(30)
                        Return String.Format("LAN1[{0}]平均受信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN1_SNDVALUE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(30)
                        Return String.Format("LAN1[{0}]送信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN1_SNDAVE
                    If m_strNetworkInstans(0) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(0) + Space(30)
                        Return String.Format("LAN1[{0}]平均送信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN2_RCVVALUE
                    ' The LAN2 network-rate types read slot 1 and use the same 25-character field.
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(30)
                        Return String.Format("LAN2[{0}]受信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN2_RCVAVE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(30)
                        Return String.Format("LAN2[{0}]平均受信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN2_SNDVALUE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(30)
                        Return String.Format("LAN2[{0}]送信量（0%～100%）", strID.Substring(0, 25))
                    End If

                Case clsCounterInfoItem.CounterType.NETWK_LAN2_SNDAVE
                    If m_strNetworkInstans(1) = String.Empty Then
                        Return String.Empty
                    Else
                        strID = m_strNetworkInstans(1) + Space(30)
                        Return String.Format("LAN2[{0}]平均送信量（0%～100%）", strID.Substring(0, 25))
                    End If

            End Select

        End Function

        ''' -----------------------------------------------------
        ''' <summary>
        ''' Public関数 カテゴリに対するカウンタリスト取得処理
        ''' </summary>
        ''' <param name="intCategory">取得対象カテゴリ　INT型</param>
        ''' <returns>対象カテゴリのカウンタタイプ一覧　INT型</returns>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------
        Public Shared Function GetCategoryList(ByVal intCategory As clsCounterInfoItem.CounterCategoryType) As List(Of clsCounterInfoItem.CounterType)
            ' A new list is built on each call, so callers may change it freely. A category not
            ' matched below returns the list empty.
            GetCategoryList = New List(Of clsCounterInfoItem.CounterType)

            ' Types are added in the order written, and callers receive them in that order.
            Select Case intCategory

                Case clsCounterInfoItem.CounterCategoryType.USER_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.USER_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.USER_AVE)

                Case clsCounterInfoItem.CounterCategoryType.CPU_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_AVE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_NOW_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_NOW_C3)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_AVE_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_AVE_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.CPU_AVE_C3)

                Case clsCounterInfoItem.CounterCategoryType.MEMORY_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.MEM_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.MEM_NOW_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.MEM_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.MEM_NOW_C3)

                Case clsCounterInfoItem.CounterCategoryType.DISK_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_AVE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKRD_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKWR_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_NOW_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_NOW_C3)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_AVE_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_AVE_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISK_AVE_C3)

                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKRD_NOW_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKRD_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKRD_NOW_C3)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKWR_NOW_C1)

                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKWR_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DISKWR_NOW_C3)

                Case clsCounterInfoItem.CounterCategoryType.DATE_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_YEAR_YY)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_MONTH_MM)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_DAY_DD)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_WEEK)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_YEAR_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_YEAR_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_MOTH_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_MOTH_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_DAY_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.DATE_DAY_C2)

                Case clsCounterInfoItem.CounterCategoryType.TIME_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_HOUR12)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_HOUR24)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_MINUTE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_SECOND)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_HOUR_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_HOUR_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_MINUTE_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_MINUTE_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_SECOND_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TIME_SECOND_C2)

                Case clsCounterInfoItem.CounterCategoryType.TEXT_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_FIXED)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_USER_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_USER_AVE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_CPU_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_CPU_AVE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_MEM_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_MEM_VALUE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_MEM_MAX)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DISK_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DISK_AVE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DISKRD_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DISKWR_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_BATTERY_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DATE_YYYY)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DAE_YY)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_MONTH)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_DAY)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_WEEK)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_AMPM)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_HOUR12)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_HOUR24)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_MINUTE)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_SECOND)
                    ' The six LAN1 text types are offered only when slot 0 holds a name, and the
                    ' six LAN2 ones only when slot 1 does. With no adapter stored, the text list
                    ' ends at TEXT_SECOND.
                    If m_strNetworkInstans(0) <> String.Empty Then
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_RCVVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_RCVAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_RCVMAX)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_SNDVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_SNDAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN1_SNDMAX)
                    End If
                    If m_strNetworkInstans(1) <> String.Empty Then
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_RCVVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_RCVAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_RCVMAX)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_SNDVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_SNDAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.TEXT_LAN2_SNDMAX)
                    End If

                Case clsCounterInfoItem.CounterCategoryType.BATTERY_TYPE
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.BATTERY_NOW)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.BATTERY_NOW_C1)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.BATTERY_NOW_C2)
                    GetCategoryList.Add(clsCounterInfoItem.CounterType.BATTERY_NOW_C3)

                Case clsCounterInfoItem.CounterCategoryType.NETWORK_TYPE
                    ' The network category depends wholly on the two slots. With both empty it
                    ' returns an empty list; with only slot 0 filled it returns the four LAN1
                    ' types.
                    If m_strNetworkInstans(0) <> String.Empty Then
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN1_RCVVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN1_RCVAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN1_SNDVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN1_SNDAVE)
                    End If
                    If m_strNetworkInstans(1) <> String.Empty Then
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN2_RCVVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN2_RCVAVE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN2_SNDVALUE)
                        GetCategoryList.Add(clsCounterInfoItem.CounterType.NETWK_LAN2_SNDAVE)
                    End If

            End Select
        End Function

        ''' <summary>
        ''' Public関数 カテゴリータイプから名称取得処理 
        ''' </summary>
        ''' <param name="intCategory">カテゴリータイプ　INT型</param>
        ''' <returns>名称　STRING型</returns>
        ''' <remarks></remarks>
        Public Shared Function CategoryToName(ByVal intCategory As clsCounterInfoItem.CounterCategoryType) As String
            ' Default result, so any category not matched below yields an empty string.
            CategoryToName = ""

            Select Case intCategory

                Case clsCounterInfoItem.CounterCategoryType.USER_TYPE
                    Return "ユーザ定義"

                Case clsCounterInfoItem.CounterCategoryType.CPU_TYPE
                    Return "ＣＰＵ使用率"

                Case clsCounterInfoItem.CounterCategoryType.MEMORY_TYPE
                    Return "メモリ使用率"

                Case clsCounterInfoItem.CounterCategoryType.DISK_TYPE
                    Return "ディスク使用率"

                Case clsCounterInfoItem.CounterCategoryType.DATE_TYPE
                    Return "日付"

                Case clsCounterInfoItem.CounterCategoryType.TIME_TYPE
                    Return "時間"

                Case clsCounterInfoItem.CounterCategoryType.TEXT_TYPE
                    Return "テキスト"

                Case clsCounterInfoItem.CounterCategoryType.BATTERY_TYPE
                    Return "バッテリ状態"

                Case clsCounterInfoItem.CounterCategoryType.NETWORK_TYPE
                    Return "ネットワーク使用量"

            End Select
        End Function

        ''' -------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Public関数 描画速度から表示名称取得処理 
        ''' </summary>
        ''' <param name="intDrawSpeed">
        ''' 　描画速度　INT型
        ''' </param>
        ''' <returns>名称　STRING型</returns>
        ''' <remarks></remarks>
        ''' -------------------------------------------------------------------------------------------------------
        Public Shared Function DrawSpeed2Name(ByVal intDrawSpeed As clsCounterInfoItem.DrawSpeedType) As String
            ' Default result, so any draw speed not matched below yields an empty string.
            DrawSpeed2Name = ""

            Select Case intDrawSpeed

                Case clsCounterInfoItem.DrawSpeedType.DIRECT
                    Return "ダイレクト"

                Case clsCounterInfoItem.DrawSpeedType.SPEED1
                    Return "速い"

                Case clsCounterInfoItem.DrawSpeedType.SPEED2
                    Return "やや速い"

                Case clsCounterInfoItem.DrawSpeedType.SPEED3
                    Return "普通"

                Case clsCounterInfoItem.DrawSpeedType.SPEED4
                    Return "やや遅い"

                Case clsCounterInfoItem.DrawSpeedType.SPEED5
                    Return "遅い"

            End Select

        End Function

        ''' <summary>
        ''' Public関数 メッセージ整形取得処理 
        ''' </summary>
        ''' <returns>　メッセージ文字列　STRING型</returns>
        ''' <param name="strMsgID">メッセージコード　STRING型</param>
        ''' <param name="strParam">パラメータ値　</param>
        Public Shared Function GetMessage(ByVal strMsgID As String, ByVal ParamArray strParam() As String)
            ' With no As clause the function returns Object. Every path assigns or returns a
            ' string derived from strMsgID.
            GetMessage = ""

            Try
                ' A ParamArray called with no arguments arrives as an empty array, not Nothing.
                ' This branch is therefore taken unless a caller passes Nothing explicitly, and
                ' with an empty array String.Format still runs and throws if strMsgID contains a
                ' placeholder.
                If IsNothing(strParam) = False Then
                    ' strMsgID is itself the format string, so callers pass message text with
                    ' {0}-style placeholders. Afterwards the two-character sequence backslash-n
                    ' becomes a CR LF line break: "A{0}\nB" with "x" gives "Ax", a line break,
                    ' then "B".
                    Return String.Format(strMsgID, strParam).Replace("\n", vbCrLf)        ' Format でパラメータをセット。
                Else
                    Return strMsgID.Replace("\n", vbCrLf)        ' ただ返す
                End If

            Catch ex As Exception
                Try
                    ' On a formatting failure the raw text is returned unformatted, without the
                    ' line-break replacement, and each parameter is appended. For example, "{1}"
                    ' with the single parameter "a" throws, and the result is "{1} Param0[a]".
                    GetMessage = strMsgID        ' ダメだった時用。

                    If IsNothing(strParam) = False Then
                        For count As Integer = 0 To strParam.Length - 1
                            GetMessage = GetMessage & " Param" & count.ToString() & "[" & strParam(count) & "]"
                        Next
                    End If

                Catch ex2 As Exception
                    ' If appending the parameters also fails, the raw text alone is the result.
                    GetMessage = strMsgID        ' ダメだった時用。      

                End Try
            End Try
        End Function

        ''' -------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Public関数 ストリームコピー処理
        ''' </summary>
        ''' <param name="objSrcStream">
        '''   コピー元ストリーム。
        ''' </param>
        ''' <param name="objDestStream">
        '''   コピー先ストリーム。
        ''' </param>
        ''' <param name="intDataSize">
        '''   コピーするデータ数。
        ''' </param>
        ''' <remarks></remarks>
        ''' -------------------------------------------------------------------------------------------------------
        Public Shared Sub StreamCopy(ByVal objSrcStream As Stream, _
                                     ByVal objDestStream As Stream, _
                                     ByVal intDataSize As Integer)

            ' ストリームコピー用バッファ作成
            Dim bytTempBuffer(255) As Byte

            ' Copies up to intDataSize bytes, 256 at a time through the buffer above, from the
            ' source's current position to the destination's current position. Any read or write
            ' error is rethrown as an ApplicationException that keeps the original exception as
            ' its inner exception.
            Try

                ' データコピー
                Dim intCopySize As Integer          ' コピーデータサイズ
                Dim intRemainDataSize As Integer    ' コピー残データサイズ

                ' A size of zero or less skips the loop, so nothing is copied.
                intRemainDataSize = intDataSize

                ' For example, 600 bytes are copied as chunks of 256, 256 and 88 when each read
                ' returns the full amount asked for.
                While intRemainDataSize > 0

                    ' コピーサイズセット
                    If intRemainDataSize < 256 Then
                        intCopySize = intRemainDataSize
                    Else
                        ' The chunk size is capped at 256, the buffer's length.
                        intCopySize = 256
                    End If

                    ' バッファにデータセット
                    ' Read may return fewer bytes than asked; only those are written. At the end
                    ' of the source it returns 0 and the copy stops short.
                    intCopySize = objSrcStream.Read(bytTempBuffer, 0, intCopySize)
                    If intCopySize <= 0 Then Exit While

                    ' データコピー
                    objDestStream.Write(bytTempBuffer, 0, intCopySize)

                    ' コピー残データサイズ設定
                    intRemainDataSize -= intCopySize

                End While

            Catch ex As Exception
                ' ストリームコピー失敗
                Throw New ApplicationException(GetMessage(modMessage.JSL_E001L01), ex)

            End Try

        End Sub

        ''' <summary>
        ''' 数値文字列の整形
        ''' </summary>
        ''' <param name="lngValue">整形する値。</param>
        ''' <returns>整形文字列</returns>
        ''' <remarks>
        ''' </remarks>
        Public Shared Function ConvValue(ByVal lngValue As Long, ByVal bZeroSuppress As Boolean)
            ' With no As clause the function returns Object holding the padded string. Values
            ' under 1000 are printed whole with a trailing space in the unit position, so they
            ' line up with results that carry K, M or G.
            Dim strTemp As String = ""

            ' Select Case True takes the first case whose test is true, so the ranges must stay in
            ' ascending order. Each case relies on the value being at least the bound of the case
            ' before it.
            Select Case True

                ' For example, 42 gives "42 ", which the padding below turns into "  42 " or "0042
                ' ".
                Case lngValue < 1000
                    strTemp = Fix(lngValue).ToString + " "
                Case lngValue < 10000
                    ' Cut, not rounded, to the shown digits so that the text keeps its width. For
                    ' example, 1234 gives "1.23K" and 9999 gives "9.99K".
                    strTemp = String.Format("{0:0.00}", (lngValue \ 10) / 100) + "K"
                ' Values from 10000 keep one decimal: 12345 \ 100 is 123, and 123 / 10 is 12.3,
                ' giving "12.3K". String.Format uses the current culture, so the decimal mark
                ' follows the system setting.
                Case lngValue < 100000
                    strTemp = String.Format("{0:#0.0}", (lngValue \ 100) / 10) + "K"
                ' From 100000 no decimal fits: 123456 / 1000 is 123.456, which Fix cuts to 123,
                ' giving "123K".
                Case lngValue < 1000000
                    strTemp = Fix(lngValue / 1000).ToString + "K"
                ' The same three steps repeat for millions: 1234567 \ 10000 is 123, and 123 / 100
                ' is 1.23, giving "1.23M".
                Case lngValue < 10000000
                    strTemp = String.Format("{0:0.00}", (lngValue \ 10000) / 100) + "M"
                Case lngValue < 100000000
                    strTemp = String.Format("{0:#0.0}", (lngValue \ 100000) / 10) + "M"
                Case lngValue < 1000000000
                    strTemp = Fix(lngValue / 1000000).ToString + "M"
                ' Billions follow the same pattern with G: 2500000000 \ 10000000 is 250, and 250 /
                ' 100 gives "2.50G".
                Case lngValue < 10000000000
                    strTemp = String.Format("{0:0.00}", (lngValue \ 10000000) / 100) + "G"
                Case lngValue < 100000000000
                    strTemp = String.Format("{0:#0.0}", (lngValue \ 100000000) / 10) + "G"
                ' At 10000000000000 and above no case matches, so strTemp stays empty and only
                ' padding is returned.
                Case lngValue < 10000000000000
                    ' Here the whole number of billions is shown: 123456789012 / 1000000000 is
                    ' about 123.46, which Fix cuts to "123G".
                    strTemp = Fix(lngValue / 1000000000).ToString + "G"
            End Select

            ' Both branches pad on the left to five characters. With zero suppress set the padding
            ' is zeros, so 5 ("5 ") becomes "0005 ".
            If bZeroSuppress Then
                ' When the text already has five characters, such as "1.23K", this loop runs zero
                ' times.
                For i As Integer = 1 To 5 - strTemp.Length
                    strTemp = "0" + strTemp
                Next
            Else
                ' Spaces pad to the same width, so 5 becomes "   5 ".
                strTemp = Space(5 - strTemp.Length) + strTemp
            End If

            ConvValue = strTemp
        End Function

        ''' <summary>
        ''' ストリームデータを文字列データに変換する関数
        ''' </summary>
        ''' <param name="p_stValue">変換するストリームデータ</param>
        ''' <returns>変換した文字列データ値（Object）(空の場合はEmpty)</returns>
        ''' <remarks>
        ''' 各バイトを２桁の１６進文字列に変換して連結する。
        ''' 同じバイトが連続する場合は、１６進文字列（先頭の０は省略）の後に連続数を表す英小文字を付加する。
        ''' </remarks>
        Public Shared Function StreamToString(ByVal p_stValue As IO.Stream)
            ' With no As clause the function returns Object, holding the encoded string.
            Dim strTemp As String = String.Empty
            ' Character code 97 is "a". A run letter is this base plus the number of repeats, so
            ' "b" marks two equal bytes and "z" marks twenty-six. Hex digits are uppercase with
            ' codes below 97, so they never clash with run letters.
            Dim DataCnvStart As Integer = 97
            Dim strBuff As StringBuilder

            Try
                ' An empty stream returns an empty string before any seek. A Nothing stream throws
                ' here and is wrapped like any other failure.
                If p_stValue.Length = 0 Then
                    Return String.Empty
                End If

                ' 先頭へシーク処理
                p_stValue.Seek(0, SeekOrigin.Begin)

                ' StringBuilderにてｽﾄﾘｰﾑを文字列に変換
                strBuff = New StringBuilder

                Dim strOld As String = String.Empty     ' 一つ前の文字(初期値では何もないため最初の一文字がそのまま入る)
                Dim bolBrk As Boolean = False           ' Brkフラグ
                ' Counts the repeats after the first byte of the current run, from 0 up to 25.
                Dim intDataFixCnt As Integer = 0

                ' Reads exactly Length bytes from the start, so the stream must support Length and
                ' Seek. The stream is left positioned at its end.
                For intCurPos As Integer = 0 To p_stValue.Length - 1
                    ' Each byte becomes two uppercase hex digits once padded: a byte of 10 gives
                    ' "A", which is padded to "0A".
                    strTemp = Hex(p_stValue.ReadByte).ToUpper
                    If strTemp.Length < 2 Then
                        strTemp = "0" & strTemp
                    End If

                    ' 一つ前の対象と一致している
                    If strOld = strTemp Then
                        ' 対象の最大バイト数を超えているかどうか
                        ' A full group ("z", 26 bytes) is flushed and this byte starts the next
                        ' one, so it is not counted in the full group.
                        If intDataFixCnt >= 25 Then
                            bolBrk = True
                        Else
                            ' 同じ数を加算
                            intDataFixCnt = intDataFixCnt + 1
                        End If
                    Else
                        ' A different byte closes the run held in strOld.
                        bolBrk = True
                    End If

                    If bolBrk Then
                        ' On the first byte strOld is still empty, so nothing is written yet and
                        ' the byte simply becomes the held value.
                        If strOld.Length > 0 Then
                            If intDataFixCnt > 0 Then
                                ' A run prefix drops a leading zero, since the letter that follows
                                ' marks where it ends; StringToStream pads a one-digit prefix back
                                ' to two. For example, three bytes of 5 become "5c".
                                If strOld.Substring(0, 1) = "0" Then
                                    strBuff.Append(strOld.Substring(1, 1))
                                Else
                                    strBuff.Append(strOld)
                                End If
                                strBuff.Append(Chr(DataCnvStart + intDataFixCnt))
                            Else
                                ' A lone byte is written as both hex digits, which lets
                                ' StringToStream split plain bytes two digits at a time.
                                strBuff.Append(strOld)
                            End If
                        End If
                        ' Starts a new run with the current byte.
                        intDataFixCnt = 0
                        strOld = strTemp
                        bolBrk = False
                    End If
                Next

                ' 最後
                If intDataFixCnt > 0 Then
                    ' The loop flushes a run only when a different byte arrives, so the last run
                    ' is written here under the same rules. For example, bytes 1A 1A 00 give "1Ab"
                    ' inside the loop and "00" here, making "1Ab00".
                    If strOld.Substring(0, 1) = "0" Then
                        strBuff.Append(strOld.Substring(1, 1))
                    Else
                        strBuff.Append(strOld)
                    End If
                    strBuff.Append(Chr(DataCnvStart + intDataFixCnt))
                Else
                    strBuff.Append(strOld)
                End If


                Return strBuff.ToString

            Catch ex As Exception
                ' データ変換処理に失敗しました。
                Throw New ApplicationException(GetMessage(modMessage.JSL_E001L02), ex)

            End Try

        End Function

        ''' <summary>
        ''' 文字列データをストリームデータに変換する関数
        ''' </summary>
        ''' <param name="p_strValue">変換する文字列データ</param>
        ''' <returns>変換したストリームデータ（Objecct）（空の場合はNothing）</returns>
        ''' <remarks></remarks>
        Public Shared Function StringToStream(ByVal p_strValue As String) As Stream
            ' Run letters start at code 97, matching StreamToString.
            Dim DataCnvStart As Integer = 97

            Try
                ' Nothing or an empty string returns Nothing rather than an empty stream. Since
                ' StreamToString turns an empty stream into an empty string, an empty stream comes
                ' back from the round trip as Nothing.
                If IsNothing(p_strValue) OrElse p_strValue.Length = 0 Then
                    Return Nothing
                End If

                ' The MemoryStream is returned to the caller, who owns it from then on.
                Dim stBuff As New MemoryStream()
                ' Holds hex digits not yet written; the branch below keeps it to at most two.
                Dim strDat As String = String.Empty

                For intCurPos As Integer = 0 To p_strValue.Length - 1
                    Dim strTemp As String = p_strValue.Substring(intCurPos, 1)
                    ' A character coded 97 or above is a run letter, and it writes the held byte
                    ' (its code minus 96) times. So "b" writes the byte twice and "z" writes it 26
                    ' times.
                    If DataCnvStart <= Asc(strTemp) Then
                        ' A one-digit prefix such as "5" becomes "05" before conversion.
                        If strDat.Length < 2 Then
                            strDat = "0" & strDat
                        End If
                        For i As Integer = DataCnvStart To Asc(strTemp)
                            ' Convert.ToByte throws on text that is not hex, and the Catch below
                            ' wraps that exception.
                            stBuff.WriteByte(Convert.ToByte(strDat, 16))
                        Next
                        strDat = String.Empty
                    Else
                        ' A third hex digit means the two held digits are a complete lone byte, so
                        ' that byte is written before the new digit is kept. In "1A00", 1A is
                        ' written when the first 0 arrives.
                        If strDat.Length >= 2 Then
                            stBuff.WriteByte(Convert.ToByte(strDat, 16))
                            strDat = String.Empty
                        End If
                        strDat = strDat & strTemp
                    End If
                Next

                ' Digits left over at the end form a final lone byte; for "1Ab00" this writes 00
                ' after the two bytes of 1A.
                If strDat.Length > 0 Then
                    stBuff.WriteByte(Convert.ToByte(strDat, 16))
                End If

                ' Rewinds the stream so the caller reads from its first byte.
                stBuff.Seek(0, SeekOrigin.Begin)

                Return stBuff

            Catch ex As Exception
                ' データ変換処理に失敗しました
                Throw New ApplicationException(GetMessage(modMessage.JSL_E001L03), ex)

            End Try

        End Function

    End Class

End Namespace
