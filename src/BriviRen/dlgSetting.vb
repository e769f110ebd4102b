' Runs the settings dialog for a monitor style, working on a private copy of the caller's style
' and reporting back through its properties. The caller sets StyleInfo (and usually StyleFileName
' and DrawBeforeClear) before showing the dialog, because Load reads m_objStyleInfo straight away.
' From there the counter list can be edited through dlgCounter, or the whole style can be replaced
' by reading a style file. OK writes the frame number, tray-icon flag, zoom and redraw-clear
' setting back from the controls. Afterwards the caller reads StyleInfo, ChangeFlag,
' DrawBeforeClear and Resource, where Resource is only set when a style file was read.
Namespace BriviRen
Public Class dlgSetting
    '定数
    Private Const MODULE_ID As String = "dlgSetting"          'モジュールＩＤ
    ''' <summary>
    ''' Used as the caption of every message box this dialog shows.
    ''' </summary>
    Private Const MODULE_NM As String = "J.S Monitor SC 設定画面"   'モジュール名称

    '変数
    Private m_strStyleFileName As String        'スタイルファイル名
    ''' <summary>
    ''' Working style object: every control is filled from it, and both the counter dialog and the
    ''' OK button write their changes back into it.
    ''' </summary>
    Private m_objStyleInfo As clsStyleInfo      'スタイル情報
    ''' <summary>
    ''' Stays Nothing unless a style file is read and passes the version check; Load resets it, so a
    ''' previous run's resource is not carried over.
    ''' </summary>
    Private m_objResource As clsMonitorResource 'リソースデータ
    ''' <summary>
    ''' Set to True by a confirmed counter edit or by OK when a control differs from the style. It
    ''' is cleared whenever StyleInfo is assigned or a file is read.
    ''' </summary>
    Private m_blnChangeFlag As Boolean          'スタイル変更フラグ
    ''' <summary>
    ''' Starts as the caller's value and is overwritten from the checkbox only in OK. The checkbox
    ''' handler compares against it to tell a fresh switch-on from the starting state.
    ''' </summary>
    Private m_blnDrawBeforeFlag As Boolean      '再描画時クリア変更フラグ
    ''' <summary>
    ''' Set in Load's Finally even when Load fails. It keeps updZoom_ValueChanged from recalculating
    ''' the size while controls are still being filled, including Load's own assignment to
    ''' updZoom.Value; Load calls SetSizeLabel itself once everything is in place.
    ''' </summary>
    Private m_blnLoad As Boolean = False        '初期化済フラグ

#Region "プロパティ"
    '------------------------------------------------------------------------
    ' 機能      : スタイルファイル名プロパティ（設定）
    ' 返り値    : なし
    ' 機能説明  : スタイルファイル名を設定します。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Public Property StyleFileName() As String
        Set(ByVal value As String)
            ' Serves as the starting file name in the open dialog, and is replaced by the chosen
            ' path once a style file has been read.
            m_strStyleFileName = value
        End Set

        Get
            Return m_strStyleFileName
        End Get
    End Property

    '------------------------------------------------------------------------
    ' 機能      : リソースデータプロパティ（取得）
    ' 返り値    : なし
    ' 機能説明  : リソースデータを取得します。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Public ReadOnly Property Resource() As clsMonitorResource
        Get
            ' Nothing unless btnReadStyle_Click read a file with a supported version during this
            ' showing of the dialog.
            Return m_objResource
        End Get
    End Property
    '------------------------------------------------------------------------
    ' 機能      : スタイル情報プロパティ（設定）
    ' 返り値    : スタイル情報オブジェクトクラス
    ' 機能説明  : スタイル情報の設定を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Public Property StyleInfo() As clsStyleInfo
        Set(ByVal value As clsStyleInfo)

            '値保存
            m_blnChangeFlag = False
            ' Stores value.Copy rather than value itself and clears the change flag, so a newly
            ' supplied style starts out unchanged; assigning Nothing throws here.
            m_objStyleInfo = value.Copy

        End Set

        Get
            ' After OK this object carries the control values; after a file read it is the style
            ' loaded from that file, not the one the caller supplied.
            Return m_objStyleInfo
        End Get
    End Property

    '------------------------------------------------------------------------
    ' 機能      : スタイル変更フラグプロパティ（取得）
    ' 返り値    : なし
    ' 機能説明  : スタイル変更フラグを取得します。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Public ReadOnly Property ChangeFlag() As Boolean
        Get
            ' Reading a style file resets this to False even though the whole style was replaced,
            ' so callers cannot rely on it alone to detect a file load.
            Return m_blnChangeFlag
        End Get
    End Property


    '------------------------------------------------------------------------
    ' 機能      : 再描画時クリアプロパティ（設定）
    ' 返り値    : 再描画時クリアトリガー
    ' 機能説明  : 再描画時クリアトリガーの設定を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Public Property DrawBeforeClear() As Boolean
        Set(ByVal value As Boolean)

            '値保存
            m_blnDrawBeforeFlag = value

        End Set

        Get
            ' Reflects the checkbox only after OK; Cancel leaves the caller's original value.
            Return m_blnDrawBeforeFlag
        End Get
    End Property

#End Region

#Region "イベントプロシージャ"
    '------------------------------------------------------------------------
    ' 機能      : 画面ロードイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : 画面の初期化を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub dlgSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure is logged and reported, but the dialog stays open with whatever controls
        ' were filled before the error.
        Try
            '変数初期化
            m_objResource = Nothing

            'モニタ情報描画
            lblMonitorName.Text = m_objStyleInfo.MonitorName
            ' A NumericUpDown throws ArgumentOutOfRangeException when the value is outside its
            ' Minimum and Maximum; that exception lands in the Catch below.
            updFrameNumber.Value = m_objStyleInfo.FrameNumber
            lblMemo.Text = m_objStyleInfo.Memo
            ' This fires CheckedChanged, but because the box now equals m_blnDrawBeforeFlag, the
            ' "newly switched on" test there is False and no message appears.
            chkDrawClear.Checked = m_blnDrawBeforeFlag
            chkTaskTrayIcon.Checked = m_objStyleInfo.ShowTaskTrayIcon
            ' Turns the zoom ratio into a percentage and truncates it, so 1.5 becomes 150 and
            ' 0.333 becomes 33.
            updZoom.Value = Fix(m_objStyleInfo.Zoom * 100.0F)

            'カウンタ一覧描画
            DrawCounterList()

            'サイズ描画
            SetSizeLabel()

        Catch ex As Exception
            'ログ書込
            clsLogWriter.WriteExceptionLog(New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L01)), ex))

            'エラーメッセージ
            MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013001)), _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        Finally

            '初期化済に
            m_blnLoad = True

        End Try

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : カウンタ一覧描画プロシージャ
    ' 返り値    : なし
    ' 機能説明  : カウンタ一覧を描画します。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub DrawCounterList()

        ' Failures are wrapped in an ApplicationException with their own message and rethrown, so
        ' the calling handler's Catch logs and reports them.
        Try
            'カウンタ一覧
            lstCounter.Items.Clear()
            ' The list is rebuilt from scratch in CounterInfo order, so a row index equals the
            ' counter's index; both edit handlers pass that row index to dlgCounter as
            ' SelectIndex.
            For Each objCounter As clsCounterInfoItem In m_objStyleInfo.CounterInfo
                '項目追加
                Dim objItem As New ListViewItem(objCounter.CounterName)

                ' Sub-items follow the name column in this order: visibility text, category name,
                ' counter type name, drawing-speed name.
                objItem.SubItems.Add(IIf(objCounter.UseFlag, "表示", "非表示"))
                objItem.SubItems.Add(clsCommon.CategoryToName(objCounter.Category))
                objItem.SubItems.Add(clsCommon.CounterTypeToName(objCounter.Type))
                objItem.SubItems.Add(clsCommon.DrawSpeed2Name(objCounter.DrwaSpeed))

                'データ追加
                lstCounter.Items.Add(objItem)

            Next

        Catch ex As Exception
            Throw New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L02)), ex)
        End Try

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : カウンタダブルクリックイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : カウンタの編集を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub lstCounter_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCounter.DoubleClick

        Try

            '選択されているカウンタ取得
            Dim intSelect As Integer = -1   '選択カウンタインデックス
            ' Scans the rows in order and keeps the first selected one, so with several rows
            ' selected the lowest index is edited.
            For intIdx As Integer = 0 To lstCounter.Items.Count - 1
                If lstCounter.Items(intIdx).Selected Then
                    intSelect = intIdx
                    Exit For
                End If
            Next

            'カウンタ選択無
            If intSelect < 0 Then Exit Sub

            'カウンタ編集ダイアログ呼出
            Using dlg As New dlgCounter

                ' The list and index go to dlgCounter together; the index is only valid because
                ' the list view mirrors CounterInfo one-to-one.
                dlg.CounerList = m_objStyleInfo.CounterInfo
                dlg.SelectIndex = intSelect

                ' With AndAlso, ChageFlag is only read after OK, so a cancelled or unchanged edit
                ' leaves the style, the flag and the list untouched.
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso dlg.ChageFlag Then
                    m_objStyleInfo.CounterInfo = dlg.CounerList

                    '変更フラグON
                    m_blnChangeFlag = True

                    'カウンタ一覧再描画
                    DrawCounterList()
                End If
            End Using

        Catch ex As Exception
            'ログ書込
            clsLogWriter.WriteExceptionLog(New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L03)), ex))

            'エラーメッセージ
            MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013002)), _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : 編集ボタンクリックイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : カウンタの編集を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        ' Works the same way as the double-click handler, except that pressing the button with no
        ' row selected shows a warning instead of doing nothing.
        Try
            '選択されているカウンタ取得
            Dim intSelect As Integer = -1   '選択カウンタインデックス
            For intIdx As Integer = 0 To lstCounter.Items.Count - 1
                If lstCounter.Items(intIdx).Selected Then
                    intSelect = intIdx
                    Exit For
                End If
            Next

            'カウンタ選択チェック
            If intSelect < 0 Then
                MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_W013003)), _
                                MODULE_NM, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)

                Exit Sub
            End If

            'カウンタ編集ダイアログ呼出
            Using dlg As New dlgCounter

                dlg.CounerList = m_objStyleInfo.CounterInfo
                dlg.SelectIndex = intSelect

                ' The same OK-and-changed rule as in the double-click handler decides whether the
                ' edited list replaces the style's counters.
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso dlg.ChageFlag Then
                    m_objStyleInfo.CounterInfo = dlg.CounerList

                    '変更フラグON
                    m_blnChangeFlag = True

                    'カウンタ一覧再描画
                    DrawCounterList()
                End If
            End Using

        Catch ex As Exception
            'ログ書込
            clsLogWriter.WriteExceptionLog(New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L04)), ex))

            'エラーメッセージ
            MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013003)), _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try


    End Sub

    '------------------------------------------------------------------------
    ' 機能      : スタイル読込ボタンクリックイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : スタイルファイルの読込を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub btnReadStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadStyle.Click

        ' Every exit from this Try, including a cancelled dialog or an unsupported version, passes
        ' through Finally, which restores the cursor.
        Try
            'ファイルオープンダイアログ設定
            dlgOpen.Filter = "ｽﾀｲﾙ定義ﾌｧｲﾙ (*.jss)|*.jss|全て(*.*)|*.*"
            ' Seeds the dialog with the last file used, either the caller's file or one read
            ' earlier in this session.
            dlgOpen.FileName = m_strStyleFileName
            dlgOpen.Multiselect = False

            'ファイルオープンダイアログ表示
            If dlgOpen.ShowDialog <> Windows.Forms.DialogResult.OK Then
                ' Cancelling the open dialog changes nothing, not even the stored file name.
                Exit Sub
            End If

            '読込ファイル名
            m_strStyleFileName = dlgOpen.FileName

            '待機カーソルON
            Me.Cursor = Cursors.WaitCursor

            'ファイル読込
            Dim objStyle As clsStyleInfo        'スタイルデータ

            ' The file manager is disposed when the Using block ends, which also happens when Exit
            ' Sub leaves the block early.
            Using objFileMgr As New clsFileManager

                '読込
                objFileMgr.ReadStyleFile(m_strStyleFileName)

                'スタイル情報保存
                objStyle = objFileMgr.StyleInfo

                '対応バージョンチェック
                If Not objStyle.CheckSupportVersion Then
                    ' An unsupported style leaves m_objStyleInfo and m_objResource as they were,
                    ' but m_strStyleFileName already points at the rejected file.
                    MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013004)), _
                                    MODULE_NM, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                    Exit Sub
                End If

                'リソース
                m_objResource = objFileMgr.Resource

            End Using
            '値の保存
            m_objStyleInfo = objStyle

            'モニタ情報反映
            lblMonitorName.Text = m_objStyleInfo.MonitorName
            ' chkDrawClear is not refreshed here, because the redraw-clear setting is held by this
            ' dialog rather than by the style.
            updFrameNumber.Value = m_objStyleInfo.FrameNumber
            lblMemo.Text = m_objStyleInfo.Memo
            chkTaskTrayIcon.Checked = m_objStyleInfo.ShowTaskTrayIcon
            ' Because m_blnLoad is True and the style has already been replaced, a change in zoom
            ' recalculates the size through ValueChanged; the explicit SetSizeLabel call below
            ' covers the case where the zoom stays the same but the image size changed.
            updZoom.Value = Fix(m_objStyleInfo.Zoom * 100.0F)

            'カウンタ一覧反映
            DrawCounterList()

            'スタイルサイズ描画
            SetSizeLabel()

            '変更フラグOFF
            m_blnChangeFlag = False

        Catch ex As Exception
            'ログ書込
            clsLogWriter.WriteExceptionLog(New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L05)), ex))

            'エラーメッセージ
            MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013005)), _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Finally

            '待機カーソル戻し
            Me.Cursor = Cursors.Default

        End Try


    End Sub

    '------------------------------------------------------------------------
    ' 機能      : ＯＫボタンクリックイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : 画面のＯＫボタン処理を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Each control is compared with the style before it is written back, and any difference
        ' sets the change flag. Zoom is read back as percent/100, so 150 gives 1.5; a zoom
        ' truncated on display, such as 0.333 shown as 33, comes back as 0.33 and counts as a
        ' change. The redraw-clear checkbox never affects ChangeFlag.
        Try
            'フレーム数変更チェック
            If m_objStyleInfo.FrameNumber <> updFrameNumber.Value Then

                '変更フラグON
                m_blnChangeFlag = True

            End If

            'フレーム数保存
            m_objStyleInfo.FrameNumber = updFrameNumber.Value

            'タスクトレイアイコン表示フラグ変更チェック
            If m_objStyleInfo.ShowTaskTrayIcon <> chkTaskTrayIcon.Checked Then

                '変更フラグON
                m_blnChangeFlag = True

            End If

            '表示フラグ保存
            m_objStyleInfo.ShowTaskTrayIcon = chkTaskTrayIcon.Checked

            '拡大率取得
            Dim sngZoom As Single = updZoom.Value / 100

            '拡大率変更チェック
            If m_objStyleInfo.Zoom <> sngZoom Then

                '変更フラグON
                m_blnChangeFlag = True

            End If

            '拡大率保存
            m_objStyleInfo.Zoom = sngZoom

            '再描画時クリア保存
            m_blnDrawBeforeFlag = chkDrawClear.Checked

            ' On an exception the caller gets Cancel, but fields assigned before the failure
            ' remain in m_objStyleInfo; Close below runs on both paths.
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            'ログ書込
            clsLogWriter.WriteExceptionLog(New ApplicationException(CStr(clsCommon.GetMessage(modMessage.JSL_E013L06)), ex))

            'エラーメッセージ
            MessageBox.Show(CStr(clsCommon.GetMessage(modMessage.JSL_E013006)), _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

            'キャンセル通知
            DialogResult = System.Windows.Forms.DialogResult.Cancel

        End Try

        'ウィンドウを閉じる
        Me.Close()

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : キャンセルボタンクリックイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : 画面のキャンセルボタン処理を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        'キャンセル通知
        DialogResult = System.Windows.Forms.DialogResult.Cancel

        'ウィンドウを閉じる
        Me.Close()

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : 再描画時クリアチェックボックスイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : 再描画時クリアチェックボックスの処理を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub chkDrawClear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDrawClear.CheckedChanged

        '新たにＯＮにされたかチェック
        If chkDrawClear.Checked And Not m_blnDrawBeforeFlag Then
            ' Shown only when the box is on while the stored flag is off; that flag changes only
            ' in OK, so switching on, off and on again shows the message twice, while unchecking
            ' never shows it.
            MessageBox.Show(modMessage.JSL_I013001, _
                            MODULE_NM, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        End If

    End Sub

    '------------------------------------------------------------------------
    ' 機能      : 拡大率ＮＵＤイベントプロシージャ
    ' 返り値    : なし
    ' 機能説明  : 拡大率選択時の処理を行います。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub updZoom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updZoom.ValueChanged

        '初期化済？チェック
        If m_blnLoad Then
            ' The gate prevents the size from being computed while Load is still filling the
            ' controls.
            SetSizeLabel()
        End If

    End Sub

#End Region

    '------------------------------------------------------------------------
    ' 機能      : サイズ描画プロシージャ
    ' 返り値    : なし
    ' 機能説明  : スタイルサイズを描画します。
    ' 備考      : なし
    '------------------------------------------------------------------------
    Private Sub SetSizeLabel()

        '拡大率
        Dim intW As Integer = m_objStyleInfo.ImageSize.Width * (updZoom.Value / 100)    '幅
        ' Scales the style's image size by the zoom percentage, so 640×480 at 150 gives 960×720.
        ' The Decimal result is converted to Integer by rounding to nearest with ties to even, so
        ' a width of 333 at 50 gives 166.
        Dim intH As Integer = m_objStyleInfo.ImageSize.Height * (updZoom.Value / 100)   '高さ

        '表示
        lblSize.Text = String.Format("(W:{0} × H:{1})", intW, intH)


    End Sub
End Class
End Namespace
