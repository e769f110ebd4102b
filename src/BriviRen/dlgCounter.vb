' A modal dialog that edits a list of counter settings one item at a time. The CounerList setter
' copies each supplied item with its Copy method, and SelectIndex picks the item shown first. Load
' fills the category, max-value-mode and draw-speed combos, then DisplayDraw puts the selected
' item into the controls. SetCounterTypeList and SetDisplayLock rebuild the counter-type choices
' and enable or clear the user-counter, text and draw-speed controls to suit the chosen category.
' Back, Next and OK each run InputCheck and then SetData, which writes the controls into the
' copied item and raises the change flag on any difference, before moving the index or closing.
Imports GarvoZo


Namespace BriviRen
''' <summary>
''' カウンタダイアログクラス
''' </summary>
Public Class dlgCounter

#Region "定数定義"
    Private Const MODULE_ID As String = "dlgCounter"
    ''' <summary>
    ''' Caption of every message box the dialog shows.
    ''' </summary>
    Private Const MODULE_NM As String = "J.S Monitor SC"
#End Region

#Region "メンバー変数定義"
    ''' <summary>
    ''' Working copies built by the CounerList setter; SetData and btnAll_Click write edits into
    ''' these items, and the getter returns this same list.
    ''' </summary>
    Private m_objCounterList As List(Of clsCounterInfoItem)
    ''' <summary>
    ''' Index of the item on screen; DisplayDraw, SetDisplayLock and SetData all index the list with
    ''' it, so it must lie within 0 to Count - 1.
    ''' </summary>
    Private m_intSelectIndex As Integer
    ''' <summary>
    ''' True only while the Load handler runs, so the combo SelectedIndexChanged handlers return at
    ''' once while DataSource and SelectedIndex are being assigned.
    ''' </summary>
    Private m_bLoad As Boolean
    ''' <summary>
    ''' Set by SetData or btnAll_Click when any stored value differs from the control value; only
    ''' the CounerList setter clears it, so changing a value and then changing it back still leaves
    ''' it True.
    ''' </summary>
    Private m_blnChangeFlag As Boolean
    ''' <summary>
    ''' Defaults to True; while True, the category combo may be locked and the counter-type list is
    ''' narrowed to the family of the stored type; while False, every type of the category is
    ''' offered.
    ''' </summary>
    Private m_blnMonitorMode As Boolean = True
#End Region

#Region "プロパティー定義"
    ''' <summary>
    '''カウンタリストを設定する
    ''' </summary>
    ''' <value>カウンタリスト</value>
    Public Property CounerList() As List(Of clsCounterInfoItem)
        Get
            Return m_objCounterList
        End Get
        Set(ByVal value As List(Of clsCounterInfoItem))
            ' Assigning a list starts a new edit session, so the change flag is cleared along with
            ' the copies.
            m_blnChangeFlag = False
            m_objCounterList = New List(Of clsCounterInfoItem)
            ' Copies are appended in the same order, so indexes into this list match the caller's
            ' list, which SelectIndex relies on.
            For i As Integer = 0 To value.Count - 1
                m_objCounterList.Add(value(i).Copy)
            Next i

        End Set
    End Property

    ''' <summary>
    ''' 選択インデックスを設定する
    ''' </summary>
    ''' <value>選択インデックス</value>
    Public Property SelectIndex() As Integer
        Get
            Return m_intSelectIndex
        End Get
        Set(ByVal value As Integer)
            ' No range check here; set it after CounerList and inside its bounds, because
            ' DisplayDraw indexes the list with this value during Load.
            m_intSelectIndex = value
        End Set
    End Property

    ''' <summary>
    ''' 変更フラグの状態を取得する
    ''' </summary>
    ''' <value>変更フラグ</value>
    ''' <returns>変更フラグ</returns>
    Public ReadOnly Property ChageFlag() As Boolean
        Get
            ' True if any field differed when SetData or btnAll_Click ran; Back and Next already
            ' call SetData, so this can be True even when the dialog ends with Cancel.
            Return m_blnChangeFlag
        End Get
    End Property

    ''' <summary>
    ''' モニタリング機能が有効かどうかを設定する
    ''' </summary>
    Public Property MonitorMode() As Boolean
        Get
            Return m_blnMonitorMode
        End Get
        Set(ByVal value As Boolean)
            m_blnMonitorMode = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    Private Sub dlgCounter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Raised before any combo is bound so the change handlers that fire during binding do
            ' nothing; the Finally block clears it even when loading fails.
            m_bLoad = True

            ' Entries appear in the combo in this order, and each Value is the category enum;
            ' index 0 (USER_TYPE) stays selected until DisplayDraw applies the item's own
            ' category.
            Dim objLst As List(Of clsCboListItem) = New List(Of clsCboListItem)
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.USER_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.USER_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.CPU_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.CPU_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.MEMORY_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.MEMORY_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.DISK_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.DISK_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.BATTERY_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.BATTERY_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.NETWORK_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.NETWORK_TYPE)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.CounterCategoryType.DATE_TYPE, clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.DATE_TYPE)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.CounterCategoryType.TIME_TYPE, clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.TIME_TYPE)))
            objLst.Add(New clsCboListItem((clsCounterInfoItem.CounterCategoryType.TEXT_TYPE), clsCommon.CategoryToName(clsCounterInfoItem.CounterCategoryType.TEXT_TYPE)))


            cboCategoryType.DataSource = objLst
            cboCategoryType.ValueMember = "Value"
            cboCategoryType.DisplayMember = "Display"
            cboCategoryType.SelectedIndex = 0

            objLst = New List(Of clsCboListItem)
            ' Of these three modes, only FIXED enables the numeric maximum box, both in
            ' SetDisplayLock and in the cboUserMaxValueFlag handler.
            objLst.Add(New clsCboListItem(clsCounterInfoItem.MaxValueFlag.FIXED, "固定"))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.MaxValueFlag.MAXFIXED, "値の最大値"))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.MaxValueFlag.FLEXIBLE, "過去1分間の最大値)"))

            cboUserMaxValueFlag.DataSource = objLst
            cboUserMaxValueFlag.ValueMember = "Value"
            cboUserMaxValueFlag.DisplayMember = "Display"
            cboUserMaxValueFlag.SelectedIndex = 0

            objLst = New List(Of clsCboListItem)
            ' SetDisplayLock forces DIRECT and locks this combo for text, date and time categories
            ' or when no counter type is available.
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.DIRECT, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.DIRECT)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.SPEED1, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.SPEED1)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.SPEED2, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.SPEED2)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.SPEED3, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.SPEED3)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.SPEED4, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.SPEED4)))
            objLst.Add(New clsCboListItem(clsCounterInfoItem.DrawSpeedType.SPEED5, clsCommon.DrawSpeed2Name(clsCounterInfoItem.DrawSpeedType.SPEED5)))

            cboDrawSpeed.DataSource = objLst
            cboDrawSpeed.ValueMember = "Value"
            cboDrawSpeed.DisplayMember = "Display"
            cboDrawSpeed.SelectedIndex = 0

            ' Runs while m_bLoad is still True, so setting the category inside DisplayDraw does
            ' not fire the category handler; DisplayDraw calls SetCounterTypeList and
            ' SetDisplayLock itself.
            DisplayDraw()

        Catch ex As Exception
            ' Any failure here, including the wrapped exception from DisplayDraw, is logged and
            ' reported, and the form still opens.
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L01), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011001), MODULE_NM, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            m_bLoad = False

        End Try
    End Sub

    ''' <summary>
    ''' 描画処理を行う
    ''' </summary>
    Private Sub DisplayDraw()
        Try
            ' The order inside this block matters: the category is chosen before
            ' SetCounterTypeList rebuilds the type list, the stored type is selected only after
            ' that rebuild (which resets the selection to index 0), and SetDisplayLock runs last
            ' because it reads the new item count of cboCounterType.
            With m_objCounterList(m_intSelectIndex)
                'カウンタ名称
                txtCounterName.Text = .CounterName

                '表示モードかカウンタ選択中の場合
                If m_blnMonitorMode Then
                    ' In monitor mode, a stored type with TEXT_MASK or CUSTUM_MASK set locks the
                    ' category combo. Outside monitor mode, its Enabled state is not changed here.
                    If ((CInt(.Type) And clsCounterInfoItem.CounterType.TEXT_MASK) Or (CInt(.Type) And clsCounterInfoItem.CounterType.CUSTUM_MASK)) <> 0 Then
                        cboCategoryType.Enabled = False
                    Else
                        cboCategoryType.Enabled = True
                    End If
                End If


                'カテゴリタイプ
                cboCategoryType.SelectedValue = CInt(.Category)

                'ゼロサプレス
                chkZeroSuppress.Checked = .ZeroSuppress

                '一覧のアイテム設定
                SetCounterTypeList(CType(cboCategoryType.SelectedValue, clsCounterInfoItem.CounterCategoryType), .Type)

                'カウンタタイプ
                cboCounterType.SelectedValue = CInt(.Type)

                'カウンタの表示
                chkUseCounter.Checked = .UseFlag

                '描画速度
                cboDrawSpeed.SelectedValue = CInt(.DrwaSpeed)

                'カウンタ種別
                SetDisplayLock()
            End With

            'ページ表示
            lblPage.Text = String.Format("{0}/{1}", m_intSelectIndex + 1, m_objCounterList.Count)

            '前ボタン設定
            If m_intSelectIndex = 0 Then
                ' Example: with three items at index 2 the label reads "3/3", Back is enabled and
                ' Next is disabled; with a single item both buttons are disabled.
                btnBack.Enabled = False
            Else
                btnBack.Enabled = True
            End If

            '次ボタン設定
            If m_intSelectIndex + 1 = m_objCounterList.Count Then
                btnNext.Enabled = False
            Else
                btnNext.Enabled = True
            End If

        Catch ex As Exception
            ' Wrapped and rethrown so the calling handler (Load, Back or Next) logs it and shows
            ' its own message.
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L02), ex)
        End Try
    End Sub

#Region "直接操作ボタンイベント"
    ''' <summary>
    ''' カテゴリタイプ選択イベント(指定によってコントロールの表示を制御する)
    ''' </summary>
    Private Sub cboCategoryType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategoryType.SelectedIndexChanged
        ' Outside Load this also fires when DisplayDraw sets the category after Back or Next, so
        ' the type list and locks are rebuilt twice in that path.
        If m_bLoad Then
            Exit Sub
        End If

        'カウンタタイプの設定
        SetCounterTypeList(CType(cboCategoryType.SelectedValue, clsCounterInfoItem.CounterCategoryType), m_objCounterList(m_intSelectIndex).Type)

        ' Must follow the type-list rebuild because it tests cboCounterType.Items.Count for the
        ' newly chosen category.
        SetDisplayLock()
    End Sub

    ''' <summary>
    '''選択されたカテゴリタイプに沿った表示項目を表示するコントロールをロックする
    ''' </summary>
    Private Sub SetDisplayLock()

        'ユーザーカウンタ
        If (cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.USER_TYPE) And cboCounterType.Items.Count > 0 Then
            ' The user group is enabled only for the USER category with a non-empty type list, and
            ' its fields are reloaded from the stored item, so unsaved edits in them are lost when
            ' the category changes away and back.
            grUserCounter.Enabled = True
            txtUserCounter.Text = m_objCounterList(m_intSelectIndex).UserCounter
            cboUserMaxValueFlag.SelectedValue = CInt(m_objCounterList(m_intSelectIndex).UserCounterMaxValueFlag)

            ' Decides from the stored flag, not the combo, whether the maximum box is editable and
            ' filled.
            If m_objCounterList(m_intSelectIndex).UserCounterMaxValueFlag = clsCounterInfoItem.MaxValueFlag.FIXED Then
                txtUserMaxValue.Enabled = True
                txtUserMaxValue.Text = CStr(m_objCounterList(m_intSelectIndex).UserCounterMaxValue)
            Else
                txtUserMaxValue.Enabled = False
                txtUserMaxValue.Text = ""
            End If
        Else
            ' SetData copies txtUserCounter.Text back without a category test, so for any other
            ' category the stored user counter name becomes empty when the item is saved.
            grUserCounter.Enabled = False
            txtUserCounter.Text = ""
            cboUserMaxValueFlag.SelectedValue = 0
            txtUserMaxValue.Text = ""
        End If

        '文字列
        If (cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.TEXT_TYPE) And cboCounterType.Items.Count > 0 Then
            ' lblFont.Font holds the font that SetData saves and that btnAll_Click copies to other
            ' text items.
            grText.Enabled = True
            txtCounterText.Text = m_objCounterList(m_intSelectIndex).Text
            lblFontName.Text = m_objCounterList(m_intSelectIndex).TextFont.Name
            lblFontSize.Text = CStr(m_objCounterList(m_intSelectIndex).TextFont.Size) + "pt"
            lblFont.Font = m_objCounterList(m_intSelectIndex).TextFont

            clrFontColor.SelectColor = m_objCounterList(m_intSelectIndex).FontColor
        Else
            ' lblFont.Font is left as it was here, so SetData saves whatever font the label last
            ' had, while the text is saved as empty.
            grText.Enabled = False
            txtCounterText.Text = ""
            lblFontName.Text = ""
            lblFontSize.Text = ""

            clrFontColor.SelectColor = Color.White
        End If

        '描画速度
        If (cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.TEXT_TYPE) Or _
            (cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.DATE_TYPE) Or _
            (cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.TIME_TYPE) Or _
            cboCounterType.Items.Count = 0 Then
            ' This overrides the speed DisplayDraw set a moment earlier, so SetData then stores
            ' DIRECT for these categories.
            cboDrawSpeed.SelectedValue = CInt(clsCounterInfoItem.DrawSpeedType.DIRECT)
            cboDrawSpeed.Enabled = False
        Else
            cboDrawSpeed.Enabled = True
            ' Restores the stored speed, because the branch above may have forced DIRECT while
            ' another category was selected.
            cboDrawSpeed.SelectedValue = CInt(m_objCounterList(m_intSelectIndex).DrwaSpeed)
        End If
    End Sub

    ''' <summary>
    ''' カウンタの種類リストの設定
    ''' </summary>
    ''' <param name="intCategory">カテゴリータイプ</param>
    ''' <param name="intType">種類</param>
    Private Sub SetCounterTypeList(ByVal intCategory As clsCounterInfoItem.CounterCategoryType, _
                                   ByVal intType As clsCounterInfoItem.CounterType)
        Dim objLst As New List(Of clsCboListItem)
        ' Candidate types come from clsCommon for the chosen category; the loop below only filters
        ' them.
        Dim objCtrList As List(Of clsCounterInfoItem.CounterType) = clsCommon.GetCategoryList(intCategory)

        'カウンタタイプ一覧からリストアイテムの作成
        For Each intCounterType As clsCounterInfoItem.CounterType In objCtrList
            If m_blnMonitorMode Then
                ' The tests run in order (percent, then any column mask, then text), so a stored
                ' type carrying both a percent bit and a column bit is treated as percent; a
                ' stored type with none of these bits produces an empty list in monitor mode.
                If (intType And clsCounterInfoItem.CounterType.PERCENT_MASK) <> 0 Then
                    '一列パーセント指定
                    If (intCounterType And clsCounterInfoItem.CounterType.PERCENT_MASK) <> 0 Then
                        objLst.Add(New clsCboListItem(intCounterType, clsCommon.CounterTypeToName(intCounterType)))
                    End If
                ElseIf (intType And clsCounterInfoItem.CounterType.COLUMN1_MASK) <> 0 Or _
                    (intType And clsCounterInfoItem.CounterType.COLUMN2_MASK) <> 0 Or _
                    (intType And clsCounterInfoItem.CounterType.COLUMN3_MASK) <> 0 Then
                    '一列、二列、三列指定

                    'データ
                    If ((CInt(intCounterType) And clsCounterInfoItem.CounterType.COLUMN1_MASK) Or _
                        (CInt(intCounterType) And clsCounterInfoItem.CounterType.COLUMN2_MASK) Or _
                        (CInt(intCounterType) And clsCounterInfoItem.CounterType.COLUMN3_MASK)) <> 0 Then
                        ' A candidate is accepted if it has any of the three column masks set,
                        ' whichever of them the stored type carries.
                        objLst.Add(New clsCboListItem(intCounterType, clsCommon.CounterTypeToName(intCounterType)))
                    End If
                ElseIf (intType And clsCounterInfoItem.CounterType.TEXT_MASK) <> 0 Then
                    '文字列指定

                    '文字列
                    If (intCounterType And clsCounterInfoItem.CounterType.TEXT_MASK) <> 0 Then
                        objLst.Add(New clsCboListItem(intCounterType, clsCommon.CounterTypeToName(intCounterType)))
                    End If
                End If
            Else
                ' Outside monitor mode no filtering is done, so the combo offers every type of the
                ' category.
                objLst.Add(New clsCboListItem(intCounterType, clsCommon.CounterTypeToName(intCounterType)))
            End If
        Next

        'カウンタタイプのコンボボックスにアイテムを設定する

        cboCounterType.DataSource = objLst
        cboCounterType.ValueMember = "Value"
        cboCounterType.DisplayMember = "Display"

        ' An empty list disables the combo; SetData then keeps the stored Type, and SetDisplayLock
        ' treats the item as locked.
        If objLst.Count > 0 Then
            cboCounterType.Enabled = True
            ' When called from the category handler this first entry stays selected; DisplayDraw
            ' replaces it with the stored type right after.
            cboCounterType.SelectedIndex = 0
        Else
            cboCounterType.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 最大値の設定方法のコンボボックスの変更イベント
    ''' </summary>
    Private Sub cboUserMaxValueFlag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUserMaxValueFlag.SelectedIndexChanged
        If m_bLoad Then
            Exit Sub
        End If

        'コントロールの状態設定
        If cboUserMaxValueFlag.SelectedValue = clsCounterInfoItem.MaxValueFlag.FIXED Then
            ' Only Enabled changes here; the text is kept, and SetData reads it only while the box
            ' is enabled.
            txtUserMaxValue.Enabled = True
        Else
            txtUserMaxValue.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 前ボタンクリックイベント
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Validation failure leaves the current item untouched and the index unchanged; otherwise
        ' the item is saved before the index moves, so the edits are not lost.
        Try
            '入力チェック
            If Not InputCheck() Then
                Exit Sub
            End If

            'データの入力を反映さる
            SetData()

            ' Guard against stepping below the first item if the button is clicked while already
            ' at index 0.
            If m_intSelectIndex > 0 Then
                m_intSelectIndex -= 1
            End If

            'コントロールの描画
            DisplayDraw()

        Catch ex As Exception
            ' Failures from InputCheck, SetData or DisplayDraw arrive here wrapped and are logged
            ' and reported.
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L03), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011002), MODULE_NM, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 次ボタンクリックイベント
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Try
            '入力チェック
            If Not InputCheck() Then
                Exit Sub
            End If

            'データの入力を反映さる
            SetData()

            ' Guard against stepping past the last item; the index then stays where it is and the
            ' same item is redrawn.
            If m_intSelectIndex + 1 < m_objCounterList.Count Then
                m_intSelectIndex += 1
            End If

            'コントロールの描画
            DisplayDraw()

        Catch ex As Exception
            ' Logged and reported like the Back button, with its own message.
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L04), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011003), MODULE_NM, _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' 選択されているデータをカウンタリストに設定
    ''' </summary>
    Private Sub SetData()
        Try

            ' Each field is compared with the stored value before it is assigned, and any
            ' difference sets the change flag; nothing here clears the flag.
            With m_objCounterList(m_intSelectIndex)
                'カウンタ名称
                If .CounterName <> txtCounterName.Text Then
                    m_blnChangeFlag = True
                End If
                .CounterName = txtCounterName.Text

                'カテゴリタイプ
                If .Category <> cboCategoryType.SelectedValue Then
                    m_blnChangeFlag = True
                End If
                .Category = CType(cboCategoryType.SelectedValue, clsCounterInfoItem.CounterCategoryType)

                'ゼロサプレス
                If .ZeroSuppress <> chkZeroSuppress.Checked Then
                    m_blnChangeFlag = True
                End If
                .ZeroSuppress = chkZeroSuppress.Checked

                'カウンタタイプ

                'カウンタリストのアイテムが存在する時のみ設定
                If cboCounterType.Enabled Then
                    ' Runs only when the type combo has entries, so an empty list keeps the
                    ' previously stored Type.
                    If .Type <> cboCounterType.SelectedValue Then
                        m_blnChangeFlag = True
                    End If
                    .Type = CType(cboCounterType.SelectedValue, clsCounterInfoItem.CounterType)
                End If

                '描画速度
                If .DrwaSpeed <> cboDrawSpeed.SelectedValue Then
                    m_blnChangeFlag = True
                End If
                ' Stores DIRECT for text, date and time categories, because SetDisplayLock forced
                ' that selection.
                .DrwaSpeed = CType(cboDrawSpeed.SelectedValue, clsCounterInfoItem.DrawSpeedType)

                'カウンタの表示
                If .UseFlag <> chkUseCounter.Checked Then
                    m_blnChangeFlag = True
                End If
                .UseFlag = chkUseCounter.Checked

                'ユーザーカウンタ名称
                If .UserCounter <> txtUserCounter.Text Then
                    m_blnChangeFlag = True
                End If
                .UserCounter = txtUserCounter.Text
                '最大値の設定方法
                If .UserCounterMaxValueFlag <> cboUserMaxValueFlag.SelectedValue Then
                    m_blnChangeFlag = True
                End If
                .UserCounterMaxValueFlag = CType(cboUserMaxValueFlag.SelectedValue, clsCounterInfoItem.MaxValueFlag)
                '最大値
                If txtUserMaxValue.Enabled Then
                    ' InputCheck checks this text only for the USER category with the FIXED mode,
                    ' which is the only case where SetDisplayLock enables the box.
                    If .UserCounterMaxValue <> CInt(txtUserMaxValue.Text) Then
                        m_blnChangeFlag = True
                    End If
                    .UserCounterMaxValue = CInt(txtUserMaxValue.Text)
                End If

                'テキスト
                If .Text <> txtCounterText.Text Then
                    m_blnChangeFlag = True
                End If
                .Text = txtCounterText.Text

                'フォント
                If Not .TextFont.Equals(lblFont.Font) Then
                    m_blnChangeFlag = True
                End If
                .TextFont = lblFont.Font

                'フォントカラー
                If Not .FontColor.Equals(clrFontColor.SelectColor) Then
                    m_blnChangeFlag = True
                End If
                .FontColor = clrFontColor.SelectColor

            End With
        Catch ex As Exception
            ' Wrapped so the button handler that called it logs and reports the failure.
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L05), ex)
        End Try
    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>チェック結果</returns>
    Private Function InputCheck() As Boolean
        Try
            'カウンタ名
            If txtCounterName.Text.Trim = "" Then
                MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011001), MODULE_NM, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCounterName.Focus()
                Return False
            End If

            'カウンタタイプ
            If cboCategoryType.Enabled And cboCounterType.Text.Trim = "" Then
                ' A locked category combo (text or custom mask in monitor mode) skips this
                ' empty-type check.
                MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011007), MODULE_NM, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCounterName.Focus()
                Return False
            End If

            'ユーザーカウンタ
            If cboCategoryType.SelectedValue = clsCounterInfoItem.CounterCategoryType.USER_TYPE Then
                'カウンタ
                If txtUserCounter.Text.Trim = "" Then
                    MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011003), MODULE_NM, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtUserCounter.Focus()
                    Return False
                End If

                ' The numeric checks apply only to the FIXED mode; the other two modes need no
                ' maximum value.
                If cboUserMaxValueFlag.SelectedValue = clsCounterInfoItem.MaxValueFlag.FIXED Then
                    If txtUserMaxValue.Text.Trim = "" Then
                        MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011004), MODULE_NM, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtUserMaxValue.Focus()
                        Return False
                    End If

                    ' IsNumeric also accepts decimals: "2.4" passes, and the CInt below rounds it
                    ' to 2, while "0.4" rounds to 0 and is rejected.
                    If Not IsNumeric(txtUserMaxValue.Text) Then
                        MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011005), MODULE_NM, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtUserMaxValue.Focus()
                        Return False
                    End If

                    ' A numeric value beyond the Integer range makes CInt throw, which is
                    ' rewrapped below and reported by the calling button handler.
                    If CInt(txtUserMaxValue.Text) <= 0 Then
                        MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_W011006), MODULE_NM, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtUserMaxValue.Focus()
                        Return False
                    End If
                End If

            End If

            ' Reached only after every check that applies to the selected category has passed.
            Return True
        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L06), ex)
        End Try

    End Function
#End Region

#Region "画面終端ボタン"
    ''' <summary>
    ''' OKボタンクリックイベント
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' On validation failure the handler returns before Close, so the dialog stays open on the
        ' same item.
        Try
            '入力チェック
            If Not InputCheck() Then
                Exit Sub
            End If

            'データの入力を反映さる
            SetData()

            ' Set only after the current item is saved, so the caller sees OK only with the edits
            ' written into CounerList.
            DialogResult = DialogResult.OK

        Catch ex As Exception
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L07), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011004), MODULE_NM, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' On any failure the result becomes Cancel, and the dialog still closes below.
            DialogResult = DialogResult.Cancel
        End Try

        ' Runs after DialogResult has been set in both the success and the failure path.
        Me.Close()
    End Sub

    ''' <summary>
    ''' カウンタ参照ボタンクリックイベント
    ''' </summary>
    Private Sub btnRefalence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefalence.Click
        ' Opens the counter browser with the current text as its query; the text is replaced only
        ' when the browser returns OK.
        Dim frmCounter As New frmPdhCounter
        Try
            frmCounter.CounterQuery = txtUserCounter.Text
            If frmCounter.ShowDialog() = DialogResult.OK Then
                txtUserCounter.Text = frmCounter.CounterQuery
            End If
        Catch ex As Exception
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L08), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011005), MODULE_NM, _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposed in Finally, so the browser form is released even if showing it throws.
            frmCounter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' ダイアログキャンセル
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Edits already saved by Back or Next stay in the copied list and in ChageFlag; the caller
        ' must check the DialogResult to ignore them.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' フォント選択ボタンクリックイベント
    ''' </summary>
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Try
            ' The font dialog starts from the label font, and only OK updates the labels; the item
            ' receives the font later through SetData.
            FontDialog1.Font = lblFont.Font
            If FontDialog1.ShowDialog() = DialogResult.OK Then
                lblFontName.Text = FontDialog1.Font.Name
                lblFontSize.Text = CStr(FontDialog1.Font.Size) + "pt"
                lblFont.Font = FontDialog1.Font
            End If
        Catch ex As Exception
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L09), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011006), MODULE_NM, _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''全てのボタンのクリックイベント
    ''' </summary>
    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        Try
            ' On Yes, the current color and font are copied to every other item whose stored Type
            ' has the text mask; the current item is skipped because SetData saves it on OK, Back
            ' or Next. Example: with four items, index 1 showing, and items 0 and 3 of text type,
            ' only items 0 and 3 change.
            If MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_I011001), MODULE_NM, _
                  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'ループ
                For i As Integer = 0 To m_objCounterList.Count - 1
                    'カウンタがテキストタイプの場合
                    If i <> m_intSelectIndex AndAlso (m_objCounterList(i).Type And clsCounterInfoItem.CounterType.TEXT_MASK) <> 0 Then
                        'フォントカラー
                        If Not m_objCounterList(i).FontColor.Equals(clrFontColor.SelectColor) Then
                            m_blnChangeFlag = True
                        End If

                        ' Compared before assignment so the change flag is raised only when an
                        ' item actually differs.
                        If Not m_objCounterList(i).TextFont.Equals(lblFont.Font) Then
                            m_blnChangeFlag = True
                        End If

                        m_objCounterList(i).FontColor = clrFontColor.SelectColor
                        m_objCounterList(i).TextFont = lblFont.Font
                    End If
                Next
            End If
        Catch ex As Exception
            ' Items already updated in the loop before a failure keep their new values.
            clsLogWriter.WriteExceptionLog(New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E011L11), ex))
            MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E011008), MODULE_NM, _
             MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
