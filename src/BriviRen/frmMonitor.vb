' Shows a skinned desktop monitor window whose images and text follow system performance counters,
' the date and the time. A thread-pool timer calls SetCounterValue_TimerProc once a second, and it
' turns each style item's reading into a target value in m_objCounterValue, mostly on a 0-100
' scale. A form timer calls tmrDraw_Tick, which moves each displayed value toward its target,
' picks an image frame or a text, paints the result into an offscreen bitmap and copies that to
' the window, scaled by the style zoom. SetupMonitor must run after StyleInfo and Resource are
' set, because it sizes the buffer and builds the counters that both timers read; the settings
' menu runs it again. Dragging the window, toggling top-most and accepting the settings dialog
' raise OnChangeSetting.
Namespace BriviRen
Partial Public Class frmMonitor

	'定数定義
	Private Const MODULE_ID As String = "frmMonitor"			'コンポーネントID
	''' <summary>
	''' Used as the caption of every error message box this form shows.
	''' </summary>
	Private Const MODULE_NM As String = "J.S Monitor SC"		'コンポーネント名

	' 描画モード列挙
	Private Enum DrawFlag As Integer
		None									' 未設定
		CounterOnly								' カウンターのみ描画
		BaseAndCouner							' ベース及びカウンターを描画
	End Enum

	' カウンター内部情報構造体
	Private Structure CounterValueItem
		''' <summary>
		''' Target value written by the sampling thread. After normalisation it is usually a 0-100
		''' share of dblMaxValue, text items hold raw values, and -1 marks a digit that must not be
		''' shown.
		''' </summary>
		Public dblCurrentValue As Double		' 現在の値
		''' <summary>
		''' Value actually drawn. On each draw tick it moves toward dblCurrentValue by dblMoveRenge,
		''' or jumps straight to it.
		''' </summary>
		Public dblDisplayValue As Double		' 表示する値
		''' <summary>
		''' Ring of per-second samples indexed by m_intSecond. Averages and peaks read only slots 0
		''' to 59, so they cover the last minute.
		''' </summary>
		Public dblCounterValue() As Double		' 取得値履歴
		''' <summary>
		''' Divisor used to scale a sample to 0-100. Depending on the type it is fixed in
		''' CreateCounter or rebuilt from the sample history on every sample.
		''' </summary>
		Public dblMaxValue As Double			' 最大値
		''' <summary>
		''' Performance counter owned by this item alone. Only the user-defined counter types set
		''' it; the others read the shared counters below.
		''' </summary>
		Public objPdhCouner As PerformanceCounter ' パフォーマンスカウンタ
		''' <summary>
		''' Step that dblDisplayValue moves per draw tick, in the same 0-100 units as the display
		''' value.
		''' </summary>
		Public dblMoveRenge As Double			' 移動範囲
		''' <summary>
		''' Image frame last put into the buffer for this item; the full-style redraw draws this
		''' frame again.
		''' </summary>
		Public intImgID As Integer				' 画像ID
		''' <summary>
		''' Frames per display unit, (ImageCount - 1) / 100. A display value of 100 maps to the last
		''' image.
		''' </summary>
		Public dblImageIdRenge As Double		' 画像ID幅
	End Structure

	' 設定変更イベントハンドラ
	Public Event OnChangeSetting()

	' プライベートメンバー
	Private m_strStyleFileName As String			' スタイルファイル名
	Private m_objStyleInfo As clsStyleInfo			' スタイル情報
	Private m_objResource As clsMonitorResource		' リソース情報
	Private m_blnTopMost As Boolean					' 最前面表示
	''' <summary>
	''' Unscaled offscreen image at the style's ImageSize. All drawing goes here first, and the zoom
	''' is applied only when it is copied to the window.
	''' </summary>
	Private m_bmpDraw As Bitmap						' 書換用バッファ
	''' <summary>
	''' Mouse position in desktop coordinates at the left-button press. Point.Empty means no drag is
	''' under way, so a press whose computed screen point is exactly (0,0) reads as no drag.
	''' </summary>
	Private m_ptMousePos As Point					' マウス座標（移動時左ボタンを押したままの状態）
	''' <summary>
	''' Window position at the left-button press; each move adds the mouse displacement to it.
	''' </summary>
	Private m_ptWindowPos As Point					' ウィンドウ座標（移動時左ボタンを押したままの状態）
	Private m_blnTestMode As Boolean				' テストモード
	Private m_blnDrawBeforeClear As Boolean = False ' 書込前クリア
	''' <summary>
	''' Window-sized rectangle, the buffer size times Zoom; it is the destination whenever the
	''' buffer is drawn scaled.
	''' </summary>
	Private m_rctScreenBounds As Rectangle			' 全画面
	''' <summary>
	''' One entry per style counter item, in the same index order as m_objStyleInfo.CounterInfo.
	''' CreateCounter rebuilds it, the sampling thread writes it, and the draw timer reads it.
	''' </summary>
	Private m_objCounterValue() As CounterValueItem ' カウンター毎保持用構造体
	''' <summary>
	''' The system-wide counters below are created once and shared by every item that reads the same
	''' metric, so a metric is read once per sample however many items show it.
	''' </summary>
	Private m_objCpuCounter As PerformanceCounter	' CPUカウンター
	Private m_objDiskCounter As PerformanceCounter	' ディスクカウンター
	Private m_objMemCounter As PerformanceCounter	' メモリカウンター
	Private m_objDiskRdCounter As PerformanceCounter	' ディスクReadカウンター
	Private m_objDiskWrCounter As PerformanceCounter	' ディスクWriteカウンター
	Private m_objLan1Receive As PerformanceCounter	' LAN1受信カウンター
	Private m_objLan1Send As PerformanceCounter		' LAN1送信カウンター
	Private m_objLan2Receive As PerformanceCounter	' LAN2受信カウンター
	Private m_objLan2Send As PerformanceCounter		' LAN2送信カウンター
	Private m_objCounterThread As System.Threading.Timer	' カウンター取得
	''' <summary>
	''' Index of the history slot written by the current sample. It wraps to 0 at 60 and is advanced
	''' after each completed sample.
	''' </summary>
	Public m_intSecond As Integer						' 秒数カウンタ

	''' <summary>
	''' Load and the settings menu are wired here by hand; the other handlers use Handles clauses.
	''' </summary>
	Public Sub New()
		InitializeComponent()
		' Loading runs SetupMonitor, which reads m_objStyleInfo and m_objResource. Both must be
		' assigned before the form is shown.
		AddHandler Me.Load, AddressOf frmMonitor_Load
		AddHandler mnuSetting.Click, AddressOf mnuSetting_Click
	End Sub

	''' <summary>
	''' スタイル名を取得する
	''' </summary>
	''' <value>スタイル名</value>
	''' <returns>スタイル名</returns>
	''' <remarks></remarks>
	Public Property StyleFileName() As String
		Get
			Return m_strStyleFileName
		End Get
		Set(ByVal strStyleFileName As String)
			m_strStyleFileName = strStyleFileName
		End Set
	End Property

	''' <summary>
	''' スタイル情報を取得する
	''' </summary>
	''' <value>スタイル情報</value>
	''' <returns>スタイル情報</returns>
	''' <remarks></remarks>
	Public Property StyleInfo() As clsStyleInfo
		Get
			Return m_objStyleInfo
		End Get
		Set(ByVal objStyleInfo As clsStyleInfo)
			m_objStyleInfo = objStyleInfo
		End Set
	End Property

	''' <summary>
	''' リソース情報を取得する
	''' </summary>
	''' <value>リソース情報</value>
	''' <returns>リソース情報</returns>
	''' <remarks></remarks>
	Public Property Resource() As clsMonitorResource
		Get
			Return m_objResource
		End Get
		Set(ByVal objResource As clsMonitorResource)
			m_objResource = objResource
		End Set
	End Property

	''' <summary>
	''' テストモード
	''' </summary>
	''' <value>テストモード</value>
	''' <returns>テストモード</returns>
	''' <remarks></remarks>
	Public Property TestMode() As Boolean
		Get
			Return m_blnTestMode
		End Get
		Set(ByVal blnTestMode As Boolean)
			m_blnTestMode = blnTestMode
		End Set
	End Property

	''' <summary>
	''' 書込前クリア
	''' </summary>
	''' <value>クリアフラグ</value>
	''' <returns>クリアフラグ</returns>
	''' <remarks></remarks>
	Public Property DrawBeforeClear() As Boolean
		Get
			Return m_blnDrawBeforeClear
		End Get
		Set(ByVal blnFlag As Boolean)
			m_blnDrawBeforeClear = blnFlag
		End Set
	End Property

	''' <summary>
	''' フォーム破棄時
	''' </summary>
	''' <param name="sender">object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks>
	''' フォーム破棄時処理
	''' </remarks>
	Private Sub frmMonitor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		' Each release step has its own Try, so if stopping the sampling timer fails, the draw
		' timer and the counters are still released.
		Try
			' タイマー解放
			Call m_objCounterThread.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
			Call m_objCounterThread.Dispose()
		Catch excp As Exception
			' 何もしない
		End Try
		Try
			tmrDraw.Enabled = False
		Catch excp As Exception
			' 何もしない
		End Try
		Try
			Dim intCount As Integer
			For intCount = 0 To m_objCounterValue.Length - 1
				' Only user-defined items own a counter; the others leave this field Nothing.
				If IsNothing(m_objCounterValue(intCount).objPdhCouner) = False Then
					Call m_objCounterValue(intCount).objPdhCouner.Dispose()
					m_objCounterValue(intCount).objPdhCouner = Nothing
				End If
			Next intCount

			If IsNothing(m_objCpuCounter) = False Then
				Call m_objCpuCounter.Dispose()
				m_objCpuCounter = Nothing
			End If
			If IsNothing(m_objDiskCounter) = False Then
				Call m_objDiskCounter.Dispose()
				m_objDiskCounter = Nothing
			End If
			If IsNothing(m_objMemCounter) = False Then
				Call m_objMemCounter.Dispose()
				m_objMemCounter = Nothing
			End If
			If IsNothing(m_objDiskRdCounter) = False Then
				Call m_objDiskRdCounter.Dispose()
				m_objDiskRdCounter = Nothing
			End If
			If IsNothing(m_objDiskWrCounter) = False Then
				Call m_objDiskWrCounter.Dispose()
				m_objDiskWrCounter = Nothing
			End If
			' The four network counters are disposed in one pass; any that were never created are
			' skipped.
			For Each objLanCounter As PerformanceCounter In New PerformanceCounter() {m_objLan1Receive, m_objLan1Send, m_objLan2Receive, m_objLan2Send}
				If IsNothing(objLanCounter) = False Then Call objLanCounter.Dispose()
			Next
		Catch excp As Exception
			' 何もしない
		End Try
	End Sub

	''' <summary>
	''' フォームロード時
	''' </summary>
	''' <param name="sender">object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks></remarks>
	Private Sub frmMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			' 最前面表示
			m_blnTopMost = TopMost
			mnuTopMost.Checked = m_blnTopMost

			Call SetupMonitor()
		Catch excp As Exception
			' A setup failure is logged and shown, but the form still opens.
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L01) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014001) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' Sets the window up from the style: size and zoom, the first frame, the counters, the
	''' sampling and drawing timers and the tray icon. The settings menu runs it again.
	''' </summary>
	Private Sub SetupMonitor()
		' 実行中のタイマー停止
		tmrDraw.Enabled = False
		' Stops the previous sampling timer before a new one is made, so two sampling loops never
		' write to the arrays that CreateCounter is about to rebuild.
		If IsNothing(m_objCounterThread) = False Then
			Call m_objCounterThread.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
			Call m_objCounterThread.Dispose()
		End If

		' 書換用バッファ
		m_bmpDraw = New Bitmap(m_objStyleInfo.ImageSize.Width, m_objStyleInfo.ImageSize.Height)
		' The window size is the image size scaled by Zoom; for example, a 200x100 image at zoom
		' 1.5 gives a 300x150 client area.
		m_rctScreenBounds = New Rectangle(0, 0, CInt(m_objStyleInfo.ImageSize.Width * m_objStyleInfo.Zoom) _
										  , CInt(m_objStyleInfo.ImageSize.Height * m_objStyleInfo.Zoom))
		Me.ClientSize = m_rctScreenBounds.Size
		Me.BackColor = m_objStyleInfo.TransmitColor
		' Using the style's transparent colour as both background and TransparencyKey makes every
		' pixel of that colour see-through, so the window takes the outline of the skin.
		Me.TransparencyKey = m_objStyleInfo.TransmitColor
		Me.Text = m_objStyleInfo.MonitorName

		' カウンター作成
		Call CreateCounter()

		' 最初のフレーム: what the Full-style rebuild draws, with text items left to their first sample
		Dim objGraph As Graphics = Graphics.FromImage(m_bmpDraw)
		objGraph.Clear(m_objStyleInfo.TransmitColor)
		m_objResource.DrawBaseBitmap(objGraph, New Rectangle(0, 0, m_bmpDraw.Width, m_bmpDraw.Height))
		' Items are painted from the last index to the first, the same order tmrDraw_Tick uses, so
		' lower-numbered items end up on top where clips overlap.
		For intCount As Integer = m_objStyleInfo.CounterInfo.Count - 1 To 0 Step -1
			If m_objStyleInfo.CounterInfo(intCount).UseFlag _
			   AndAlso (m_objStyleInfo.CounterInfo(intCount).Type And clsCounterInfoItem.CounterType.TEXT_MASK) = 0 Then
				m_objResource.DrawBitmap(objGraph, intCount, m_objCounterValue(intCount).intImgID _
										 , m_objStyleInfo.CounterInfo(intCount).ClipBaseRect.Location)
			End If
		Next
		objGraph.Dispose()
		' Invalidate makes the Paint handler copy the new buffer to the window at once, without
		' waiting for a draw tick that changes something.
		Me.Invalidate()

		' 値取得は1秒毎
		m_objCounterThread = New System.Threading.Timer(AddressOf SetCounterValue_TimerProc, Nothing, 0, 1000)

		' 描画は1秒にFrameNumberコマ
		tmrDraw.Interval = 1000 \ m_objStyleInfo.FrameNumber
		tmrDraw.Enabled = True

		' タスクトレイアイコン
		If IsNothing(m_objStyleInfo.TaskTrayIcon) = False Then
			NotifyIcon.Icon = m_objStyleInfo.TaskTrayIcon
		End If
		NotifyIcon.Visible = m_objStyleInfo.ShowTaskTrayIcon
	End Sub

	''' <summary>
	''' メニュー「設定」イベント処理
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks></remarks>
	Private Sub mnuSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Try
			' The dialog gets the current style, file name and clear flag. Cancel returns before
			' anything is touched.
			Using dlg As New dlgSetting
				dlg.StyleInfo = m_objStyleInfo
				dlg.StyleFileName = m_strStyleFileName
				dlg.DrawBeforeClear = m_blnDrawBeforeClear
				' Cancel changes nothing.
				If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
					Exit Sub
				End If

				m_blnDrawBeforeClear = dlg.DrawBeforeClear
				' A resource is returned only when another style was read.
				If IsNothing(dlg.Resource) = False Then
					' The old resource is disposed before the dialog's resource replaces it, so
					' only one set of skin images is held at a time.
					m_objResource.Dispose()
					m_objResource = dlg.Resource
					m_strStyleFileName = dlg.StyleFileName
				End If
				m_objStyleInfo = dlg.StyleInfo
				' When the dialog reports changes, the style is written to m_strStyleFileName,
				' which by now names the newly read file if another style was picked.
				If dlg.ChangeFlag Then
					Using objFileMgr As New clsFileManager
						objFileMgr.SaveStyleFile(m_strStyleFileName, m_objStyleInfo, m_objResource)
					End Using
				End If
			End Using

			' Rebuilds the buffer, the counters and both timers from the accepted style. The
			' listeners are then told, so they can store the new settings.
			Call SetupMonitor()
			RaiseEvent OnChangeSetting()
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L10) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014007) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' カウンター作成処理
	''' </summary>
	''' <remarks></remarks>
	Private Sub CreateCounter()
		Try
			' 内部情報枠取得
			ReDim m_objCounterValue(m_objStyleInfo.CounterInfo.Count - 1)
			Dim intCount As Integer
			For intCount = 0 To m_objStyleInfo.CounterInfo.Count - 1
				' Gives each item 61 slots (0 to 60). The sampling loops use slots 0 to 59.
				ReDim m_objCounterValue(intCount).dblCounterValue(60)
				m_objCounterValue(intCount).dblMaxValue = 0
				' The target starts at -1 and the display value at 0, so the two differ and the
				' first draw tick deals with every enabled item even before a sample has arrived.
				m_objCounterValue(intCount).dblCurrentValue = -1
				m_objCounterValue(intCount).dblDisplayValue = 0
				m_objCounterValue(intCount).intImgID = 0
				m_objCounterValue(intCount).dblImageIdRenge = 0
			Next intCount
			For intCount = 0 To m_objStyleInfo.CounterInfo.Count - 1
				' カウンター稼働時
				If m_objStyleInfo.CounterInfo(intCount).UseFlag = True Then
					' カウンタータイプ
					Select Case m_objStyleInfo.CounterInfo(intCount).Type
						' User-defined counters read a counter path from the style and get their
						' own PerformanceCounter.
						Case clsCounterInfoItem.CounterType.USER_NOW, clsCounterInfoItem.CounterType.USER_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_USER_NOW, clsCounterInfoItem.CounterType.TEXT_USER_AVE
							'ユーザー設定カウンター取得
							Dim strPath As String
							strPath = m_objStyleInfo.CounterInfo(intCount).UserCounter

							Dim strName As String
							Dim strInstance As String
							Dim strMachineName As String
							Dim strCounterName As String

							' An empty path creates no counter. The item's samples then stay 0,
							' but its maximum is still set below.
							If strPath = "" Then
								m_objCounterValue(intCount).objPdhCouner = Nothing
							Else
								' パスからマシン名、カテゴリ名、カウンタ名を取り出す
								If strPath.Substring(0, 2) = "\\" Then
									' マシン名が設定されている場合
									Dim strWork() As String = strPath.Split("\"c)
									' A remote path such as \\host\Processor(_Total)\% Processor
									' Time splits into empty, empty, host, category-with-instance
									' and counter name, so the parts are at indexes 2, 3 and 4.
									strMachineName = strWork(2)
									strName = strWork(3)
									strInstance = strWork(3)
									strCounterName = strWork(4)
								Else
									' マシン名が設定されていない場合(ローカルマシン)
									Dim strWork() As String = strPath.Split("\"c)
									' A local path such as \Memory\Available MBytes splits into
									' empty, category and counter name, so it must start with a
									' backslash for indexes 1 and 2 to hold those parts; "."
									' selects the local machine.
									strMachineName = "."
									strName = strWork(1)
									strInstance = strWork(1)
									strCounterName = strWork(2)
								End If
								' 以下インスタンス名とカテゴリ名を抽出する
								Dim intIndex As Integer = strName.IndexOf("(")
								If intIndex > 0 Then
									strName = strName.Substring(0, intIndex)
									strInstance = strInstance.Substring(intIndex + 1, strInstance.Length - (intIndex + 2))
								Else
									strInstance = ""
								End If
								' パフォーマンスカウンタ取得
								m_objCounterValue(intCount).objPdhCouner = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							' 最大値設定
							If m_objStyleInfo.CounterInfo(intCount).UserCounterMaxValueFlag = clsCounterInfoItem.MaxValueFlag.FIXED Then
								m_objCounterValue(intCount).dblMaxValue = m_objStyleInfo.CounterInfo(intCount).UserCounterMaxValue
							Else
								m_objCounterValue(intCount).dblMaxValue = 1
							End If
						Case clsCounterInfoItem.CounterType.CPU_NOW, clsCounterInfoItem.CounterType.CPU_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_CPU_NOW, clsCounterInfoItem.CounterType.TEXT_CPU_AVE
							' CPU稼働率
							If IsNothing(m_objCpuCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Processor"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Processor Time"
								m_objCpuCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' CPU and disk percentages are already 0-100, so a maximum of 100
							' leaves them unchanged when they are normalised.
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.CPU_NOW_C1, clsCounterInfoItem.CounterType.CPU_NOW_C2 _
						   , clsCounterInfoItem.CounterType.CPU_NOW_C3, clsCounterInfoItem.CounterType.CPU_AVE_C1 _
						   , clsCounterInfoItem.CounterType.CPU_AVE_C2, clsCounterInfoItem.CounterType.CPU_AVE_C3
							' CPU稼働率(桁表示)
							If IsNothing(m_objCpuCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Processor"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Processor Time"
								m_objCpuCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' The single-digit variants divide their extracted digit by 10 instead
							' of by 100.
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.MEM_NOW, clsCounterInfoItem.CounterType.TEXT_MEM_NOW _
						   , clsCounterInfoItem.CounterType.TEXT_MEM_VALUE, clsCounterInfoItem.CounterType.TEXT_MEM_MAX
							' メモリはカウンタにて取得
							If IsNothing(m_objMemCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Memory"
								Dim strInstance As String = ""
								Dim strCounterName As String = "Available MBytes"
								m_objMemCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' Total physical memory in MB, the same unit as the Available MBytes
							' counter, so available/max*100 gives the free share.
							m_objCounterValue(intCount).dblMaxValue = My.Computer.Info.TotalPhysicalMemory / (1024 * 1024)
						Case clsCounterInfoItem.CounterType.MEM_NOW_C1, clsCounterInfoItem.CounterType.MEM_NOW_C2 _
						   , clsCounterInfoItem.CounterType.MEM_NOW_C3
							' メモリはカウンタにて取得
							If IsNothing(m_objMemCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Memory"
								Dim strInstance As String = ""
								Dim strCounterName As String = "Available MBytes"
								m_objMemCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.DISK_NOW, clsCounterInfoItem.CounterType.DISK_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_DISK_NOW, clsCounterInfoItem.CounterType.TEXT_DISK_AVE
							If IsNothing(m_objDiskCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Time"
								m_objDiskCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.DISK_NOW_C1, clsCounterInfoItem.CounterType.DISK_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISK_NOW_C3, clsCounterInfoItem.CounterType.DISK_AVE_C1 _
						   , clsCounterInfoItem.CounterType.DISK_AVE_C2, clsCounterInfoItem.CounterType.DISK_AVE_C3
							' HDD占有率
							If IsNothing(m_objDiskCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Time"
								m_objDiskCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.DISKRD_NOW, clsCounterInfoItem.CounterType.TEXT_DISKRD_NOW
							If IsNothing(m_objDiskRdCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Read Time"
								m_objDiskRdCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.DISKRD_NOW_C1, clsCounterInfoItem.CounterType.DISKRD_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISKRD_NOW_C3
							If IsNothing(m_objDiskRdCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Read Time"
								m_objDiskRdCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.DISKWR_NOW, clsCounterInfoItem.CounterType.TEXT_DISKWR_NOW
							If IsNothing(m_objDiskWrCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Write Time"
								m_objDiskWrCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.DISKWR_NOW_C1, clsCounterInfoItem.CounterType.DISKWR_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISKWR_NOW_C3
							If IsNothing(m_objDiskWrCounter) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "PhysicalDisk"
								Dim strInstance As String = "_Total"
								Dim strCounterName As String = "% Disk Write Time"
								m_objDiskWrCounter = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.BATTERY_NOW, clsCounterInfoItem.CounterType.TEXT_BATTERY_NOW
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.BATTERY_NOW_C1, clsCounterInfoItem.CounterType.BATTERY_NOW_C2 _
						   , clsCounterInfoItem.CounterType.BATTERY_NOW_C3
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 10
						Case clsCounterInfoItem.CounterType.DATE_YEAR_YY
							' 年下２桁
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' Date items use the largest value they can show as their maximum: 99
							' for a two-digit year, 11 for months counted from 0, 30 for days
							' counted from 0, and 6 for weekdays 0 to 6.
							m_objCounterValue(intCount).dblMaxValue = 99
						Case clsCounterInfoItem.CounterType.DATE_MONTH_MM
							' 月 (2桁)
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 11
						Case clsCounterInfoItem.CounterType.DATE_DAY_DD
							' 日 (2桁)
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 30
						Case clsCounterInfoItem.CounterType.DATE_WEEK
							' 曜日
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 6
						Case clsCounterInfoItem.CounterType.DATE_YEAR_C1, clsCounterInfoItem.CounterType.DATE_YEAR_C2 _
						   , clsCounterInfoItem.CounterType.DATE_MOTH_C1, clsCounterInfoItem.CounterType.DATE_MOTH_C2 _
						   , clsCounterInfoItem.CounterType.DATE_DAY_C1, clsCounterInfoItem.CounterType.DATE_DAY_C2
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 9
						Case clsCounterInfoItem.CounterType.TIME_HOUR12
							' 時
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' With 12 images, the maximum is 11. Otherwise it is 12 -
							' 12/ImageCount: with 60 images that is 11.8, so the hour value, which
							' is never higher than 11.9996, just reaches the last frames.
							If m_objStyleInfo.CounterInfo(intCount).ImageCount = 12 Then
								m_objCounterValue(intCount).dblMaxValue = 11
							Else
								Dim dblImageCount As Double = m_objStyleInfo.CounterInfo(intCount).ImageCount
								m_objCounterValue(intCount).dblMaxValue = 12 - (1 / (dblImageCount - (dblImageCount / 12 * 11)))
							End If
						Case clsCounterInfoItem.CounterType.TIME_HOUR24
							' 時
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' The same rule as the 12-hour case on a 24-hour scale: 23 with 24
							' images, otherwise 24 - 24/ImageCount.
							If m_objStyleInfo.CounterInfo(intCount).ImageCount = 24 Then
								m_objCounterValue(intCount).dblMaxValue = 23
							Else
								Dim dblImageCount As Double = m_objStyleInfo.CounterInfo(intCount).ImageCount
								m_objCounterValue(intCount).dblMaxValue = 24 - (1 / (dblImageCount - (dblImageCount / 24 * 23)))
							End If
						Case clsCounterInfoItem.CounterType.TIME_MINUTE, clsCounterInfoItem.CounterType.TIME_SECOND
							' 分・秒
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' The same rule on a 60 scale: 59 with 60 images, otherwise 60 -
							' 60/ImageCount.
							If m_objStyleInfo.CounterInfo(intCount).ImageCount = 60 Then
								m_objCounterValue(intCount).dblMaxValue = 59
							Else
								Dim dblImageCount As Double = m_objStyleInfo.CounterInfo(intCount).ImageCount
								m_objCounterValue(intCount).dblMaxValue = 60 - (1 / (dblImageCount - (dblImageCount / 60 * 59)))
							End If
						Case clsCounterInfoItem.CounterType.TIME_HOUR_C1, clsCounterInfoItem.CounterType.TIME_HOUR_C2 _
						   , clsCounterInfoItem.CounterType.TIME_MINUTE_C1, clsCounterInfoItem.CounterType.TIME_MINUTE_C2 _
						   , clsCounterInfoItem.CounterType.TIME_SECOND_C1, clsCounterInfoItem.CounterType.TIME_SECOND_C2
							'時刻
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' The same rule on a 10 scale for the per-digit time items: 9 with 10
							' images, otherwise 10 - 10/ImageCount.
							If m_objStyleInfo.CounterInfo(intCount).ImageCount = 10 Then
								m_objCounterValue(intCount).dblMaxValue = 9
							Else
								Dim dblImageCount As Double = m_objStyleInfo.CounterInfo(intCount).ImageCount
								m_objCounterValue(intCount).dblMaxValue = 10 - (1 / (dblImageCount - (dblImageCount / 10 * 9)))
							End If
						Case clsCounterInfoItem.CounterType.TEXT_FIXED, clsCounterInfoItem.CounterType.TEXT_DATE_YYYY _
						   , clsCounterInfoItem.CounterType.TEXT_DAE_YY, clsCounterInfoItem.CounterType.TEXT_MONTH _
						   , clsCounterInfoItem.CounterType.TEXT_DAY, clsCounterInfoItem.CounterType.TEXT_WEEK _
						   , clsCounterInfoItem.CounterType.TEXT_AMPM, clsCounterInfoItem.CounterType.TEXT_HOUR12 _
						   , clsCounterInfoItem.CounterType.TEXT_HOUR24, clsCounterInfoItem.CounterType.TEXT_MINUTE _
						   , clsCounterInfoItem.CounterType.TEXT_SECOND
							' Text date, time and fixed items show raw values. Sampling never
							' normalises these types, so this -1 is never used as a divisor.
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = -1
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_RCVVALUE _
						   , clsCounterInfoItem.CounterType.NETWK_LAN1_RCVAVE, clsCounterInfoItem.CounterType.TEXT_LAN1_RCVVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN1_RCVAVE, clsCounterInfoItem.CounterType.TEXT_LAN1_RCVMAX
							' 1st LAN受信
							If IsNothing(m_objLan1Receive) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Network Interface"
								' Both directions of the first interface use the instance name at
								' index 0 of clsCommon.NetworkInstans; the second interface uses
								' index 1.
								Dim strInstance As String = clsCommon.NetworkInstans(0)
								Dim strCounterName As String = "Bytes Received/sec"
								m_objLan1Receive = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							' 100 is only a starting value. Every sample replaces it with the
							' interface's recent peak, with 100 as the lowest value allowed.
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_SNDVALUE _
						   , clsCounterInfoItem.CounterType.NETWK_LAN1_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN1_SNDVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN1_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN1_SNDMAX
							' 1st LAN送信
							If IsNothing(m_objLan1Send) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Network Interface"
								Dim strInstance As String = clsCommon.NetworkInstans(0)
								Dim strCounterName As String = "Bytes Sent/sec"
								m_objLan1Send = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_RCVVALUE _
						   , clsCounterInfoItem.CounterType.NETWK_LAN2_RCVAVE, clsCounterInfoItem.CounterType.TEXT_LAN2_RCVVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN2_RCVAVE, clsCounterInfoItem.CounterType.TEXT_LAN2_RCVMAX
							' 2nd LAN受信
							If IsNothing(m_objLan2Receive) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Network Interface"
								Dim strInstance As String = clsCommon.NetworkInstans(1)
								Dim strCounterName As String = "Bytes Received/sec"
								m_objLan2Receive = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_SNDVALUE _
						   , clsCounterInfoItem.CounterType.NETWK_LAN2_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN2_SNDVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN2_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN2_SNDMAX
							' 2nd LAN送信
							If IsNothing(m_objLan2Send) = True Then
								Dim strMachineName As String = "."
								Dim strName As String = "Network Interface"
								Dim strInstance As String = clsCommon.NetworkInstans(1)
								Dim strCounterName As String = "Bytes Sent/sec"
								m_objLan2Send = New PerformanceCounter(strName, strCounterName, strInstance, strMachineName)
							End If
							m_objCounterValue(intCount).objPdhCouner = Nothing
							m_objCounterValue(intCount).dblMaxValue = 100
					End Select
				Else
					' Disabled items get no counter, and sampling and drawing skip them.
					m_objCounterValue(intCount).objPdhCouner = Nothing
				End If
				' 描画スピード設定
				Select Case m_objStyleInfo.CounterInfo(intCount).DrwaSpeed
					Case clsCounterInfoItem.DrawSpeedType.DIRECT
						m_objCounterValue(intCount).dblMoveRenge = 100
					Case clsCounterInfoItem.DrawSpeedType.SPEED1
						m_objCounterValue(intCount).dblMoveRenge = 50 / m_objStyleInfo.FrameNumber
					Case clsCounterInfoItem.DrawSpeedType.SPEED2
						m_objCounterValue(intCount).dblMoveRenge = 30 / m_objStyleInfo.FrameNumber
					Case clsCounterInfoItem.DrawSpeedType.SPEED3
						m_objCounterValue(intCount).dblMoveRenge = 15 / m_objStyleInfo.FrameNumber
					Case clsCounterInfoItem.DrawSpeedType.SPEED4
						m_objCounterValue(intCount).dblMoveRenge = 7 / m_objStyleInfo.FrameNumber
					Case clsCounterInfoItem.DrawSpeedType.SPEED5
						m_objCounterValue(intCount).dblMoveRenge = 1 / m_objStyleInfo.FrameNumber
				End Select
				' 画像ID幅
				' ベース情報のイメージ数で計る
				m_objCounterValue(intCount).dblImageIdRenge = (m_objStyleInfo.CounterInfo(intCount).ImageCount - 1) / 100
			Next intCount
		Catch excp As Exception
			' A failure, such as a bad counter path, is logged and ends setup for the remaining
			' items. Those keep a zero maximum and a zero move step.
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L02) _
					   , excp))
		End Try
	End Sub

	''' <summary>
	''' カウンター値取得タイマーイベント処理
	''' </summary>
	''' <param name="state"></param>
	''' <remarks></remarks>
	Private Sub SetCounterValue_TimerProc(ByVal state As Object)
		Try
			' Wraps the history index, so slots 0 to 59 form a ring covering the last 60 samples.
			If m_intSecond >= 60 Then
				' 60秒で先頭に戻す
				m_intSecond = 0
			End If
			' 各カウンター値は1回の処理につき1度だけ取得する
			Dim dblCpuInstans As Double = -1
			Dim dblHddInstans As Double = -1
			Dim dblMemAvailable As Double = -1
			Dim dblHddWrValue As Double = -1
			Dim dblHddRdValue As Double = -1
			Dim dblBatteryInstans As Double = -1
			Dim dblMaxLan1SndValue As Double = -1
			Dim dblMaxLan1RcvValue As Double = -1
			Dim dblLan1SndValue As Double = -1
			Dim dblLan1RcvValue As Double = -1
			Dim dblMaxLan2SndValue As Double = -1
			Dim dblMaxLan2RcvValue As Double = -1
			Dim dblLan2SndValue As Double = -1
			Dim dblLan2RcvValue As Double = -1
			Dim intCount As Integer = 0
			' Every item is handled in index order. Its value ends up in dblCurrentValue for the
			' draw timer to pick up.
			For intCount = 0 To m_objStyleInfo.CounterInfo.Count - 1
				' 求めた値を最大値で正規化するかどうか
				Dim blnCalcFlg As Boolean = False
				Dim dblWork As Double
				Dim objCntType As clsCounterInfoItem.CounterType	'-- カウンタータイプ値 --
				Dim intLoopDWork As Integer							'-- ループ用値 --
				' カウンター稼働時
				If m_objStyleInfo.CounterInfo(intCount).UseFlag = True Then
					' カウンタータイプ
					objCntType = m_objStyleInfo.CounterInfo(intCount).Type

					Select Case objCntType
						Case clsCounterInfoItem.CounterType.USER_NOW, clsCounterInfoItem.CounterType.USER_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_USER_NOW, clsCounterInfoItem.CounterType.TEXT_USER_AVE

							blnCalcFlg = True

							'ユーザー設定カウンター値取得
							' With no counter path there is no counter, and the sample stays 0.
							If IsNothing(m_objCounterValue(intCount).objPdhCouner) = False Then
								' PerformanceCounter.NextValue returns 0 on its first call for
								' rate-type counters, so the first sample of such a counter reads
								' as 0.
								m_objCounterValue(intCount).dblCounterValue(m_intSecond) = m_objCounterValue(intCount).objPdhCouner.NextValue
							End If

							' ユーザーカウンター最大値設定方法
							Select Case m_objStyleInfo.CounterInfo(intCount).UserCounterMaxValueFlag
								' FIXED clamps each sample to the style's maximum.
								Case clsCounterInfoItem.MaxValueFlag.FIXED
									' 最大値設定
									If m_objCounterValue(intCount).dblCounterValue(m_intSecond) > _
									   m_objStyleInfo.CounterInfo(intCount).UserCounterMaxValue Then
										m_objCounterValue(intCount).dblCounterValue(m_intSecond) = _
												  m_objStyleInfo.CounterInfo(intCount).UserCounterMaxValue
									End If
								' MAXFIXED only ever raises the maximum to the highest sample seen
								' since setup.
								Case clsCounterInfoItem.MaxValueFlag.MAXFIXED
									If m_objCounterValue(intCount).dblCounterValue(m_intSecond) > _
									   m_objCounterValue(intCount).dblMaxValue Then
										m_objCounterValue(intCount).dblMaxValue = _
												  m_objCounterValue(intCount).dblCounterValue(m_intSecond)
									End If
								' FLEXIBLE rebuilds the maximum from the last 60 samples on every
								' pass, and never lets it fall below 1.
								Case clsCounterInfoItem.MaxValueFlag.FLEXIBLE
									' 直近60秒の最大値
									m_objCounterValue(intCount).dblMaxValue = 1
									For intLoopDWork = 0 To 59
										If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > m_objCounterValue(intCount).dblMaxValue Then
											m_objCounterValue(intCount).dblMaxValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
										End If
									Next
							End Select

							' Only USER_AVE averages the minute of samples. The other three user
							' types use the sample from this second.
							If m_objStyleInfo.CounterInfo(intCount).Type = clsCounterInfoItem.CounterType.USER_AVE Then
								' AVEなら平均
								dblWork = 0
								For intLoopDWork = 0 To 59
									dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
								Next
								dblWork = dblWork / 60
							Else
								dblWork = m_objCounterValue(intCount).dblCounterValue(m_intSecond)
							End If
						Case clsCounterInfoItem.CounterType.CPU_NOW, clsCounterInfoItem.CounterType.TEXT_CPU_NOW _
						   , clsCounterInfoItem.CounterType.CPU_NOW_C1, clsCounterInfoItem.CounterType.CPU_NOW_C2 _
						   , clsCounterInfoItem.CounterType.CPU_NOW_C3
							' CPU使用率(現在値)
							If dblCpuInstans < 0 Then
								dblCpuInstans = m_objCpuCounter.NextValue
							End If
							dblWork = dblCpuInstans
							' 端数吸収
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						' The average covers all 60 slots, each already including its 0.9. Before
						' a minute has passed the empty slots count as 0, so the average climbs
						' gradually after setup.
						Case clsCounterInfoItem.CounterType.CPU_AVE, clsCounterInfoItem.CounterType.TEXT_CPU_AVE _
						   , clsCounterInfoItem.CounterType.CPU_AVE_C1, clsCounterInfoItem.CounterType.CPU_AVE_C2 _
						   , clsCounterInfoItem.CounterType.CPU_AVE_C3
							' CPU使用率(AVE)
							If dblCpuInstans < 0 Then dblCpuInstans = m_objCpuCounter.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblCpuInstans + 0.9
							' CPU使用率(AVE)は平均
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
						Case clsCounterInfoItem.CounterType.MEM_NOW, clsCounterInfoItem.CounterType.TEXT_MEM_NOW _
						   , clsCounterInfoItem.CounterType.MEM_NOW_C1, clsCounterInfoItem.CounterType.MEM_NOW_C2 _
						   , clsCounterInfoItem.CounterType.MEM_NOW_C3
							' メモリ(空き容量 MB)
							If dblMemAvailable < 0 Then
								dblMemAvailable = m_objMemCounter.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblMemAvailable

							dblWork = ((m_objCounterValue(intCount).dblCounterValue(m_intSecond) / _
									   m_objCounterValue(intCount).dblMaxValue) _
									  * 100) + 0.9
						Case clsCounterInfoItem.CounterType.DISK_NOW, clsCounterInfoItem.CounterType.TEXT_DISK_NOW _
						   , clsCounterInfoItem.CounterType.DISK_NOW_C1, clsCounterInfoItem.CounterType.DISK_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISK_NOW_C3
							' HDD使用率
							If dblHddInstans < 0 Then
								dblHddInstans = m_objDiskCounter.NextValue
							End If
							dblWork = dblHddInstans
							' 端数吸収
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						Case clsCounterInfoItem.CounterType.DISK_AVE, clsCounterInfoItem.CounterType.TEXT_DISK_AVE _
						   , clsCounterInfoItem.CounterType.DISK_AVE_C1, clsCounterInfoItem.CounterType.DISK_AVE_C2 _
						   , clsCounterInfoItem.CounterType.DISK_AVE_C3
							' The raw reading goes into history, and the 0.9 is added once, after
							' averaging.
							If dblHddInstans < 0 Then dblHddInstans = m_objDiskCounter.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblHddInstans
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							' 端数吸収
							dblWork = (dblWork / 60) + 0.9

						Case clsCounterInfoItem.CounterType.DISKRD_NOW, clsCounterInfoItem.CounterType.TEXT_DISKRD_NOW _
						   , clsCounterInfoItem.CounterType.DISKRD_NOW_C1, clsCounterInfoItem.CounterType.DISKRD_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISKRD_NOW_C3
							' 端数吸収込みで取得
							If dblHddRdValue < 0 Then
								dblHddRdValue = m_objDiskRdCounter.NextValue + 0.9
							End If
							dblWork = dblHddRdValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork
						Case clsCounterInfoItem.CounterType.DISKWR_NOW, clsCounterInfoItem.CounterType.TEXT_DISKWR_NOW _
						   , clsCounterInfoItem.CounterType.DISKWR_NOW_C1, clsCounterInfoItem.CounterType.DISKWR_NOW_C2 _
						   , clsCounterInfoItem.CounterType.DISKWR_NOW_C3
							If dblHddWrValue < 0 Then
								dblHddWrValue = m_objDiskWrCounter.NextValue
							End If
							dblWork = dblHddWrValue
							' 端数吸収
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						' Text item showing available memory, converted from MB to bytes for
						' display.
						Case clsCounterInfoItem.CounterType.TEXT_MEM_VALUE
							If dblMemAvailable < 0 Then
								dblMemAvailable = m_objMemCounter.NextValue
							End If
							' M単位→バイト単位へ
							dblWork = dblMemAvailable * (1024 * 1024)
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork
						Case clsCounterInfoItem.CounterType.TEXT_MEM_MAX
							' メモリ最大値 (M単位→バイト単位へ)
							dblWork = m_objCounterValue(intCount).dblMaxValue * (1024 * 1024)
						Case clsCounterInfoItem.CounterType.TEXT_DATE_YYYY
							' Text:年(4桁)
							dblWork = Now.Year
						Case clsCounterInfoItem.CounterType.TEXT_MONTH
							' Text:月(2桁)
							dblWork = Now.Month
						Case clsCounterInfoItem.CounterType.TEXT_DAY
							' Text:日(2桁)
							dblWork = Now.Day
						Case clsCounterInfoItem.CounterType.TEXT_WEEK
							' Text:曜日
							dblWork = Now.DayOfWeek
						' TEXT_AMPM gets the 0-23 hour, and DrawText turns it into AM or PM.
						Case clsCounterInfoItem.CounterType.TEXT_AMPM, clsCounterInfoItem.CounterType.TEXT_HOUR24
							' Text:時刻(2桁：24h)
							dblWork = Now.Hour
						Case clsCounterInfoItem.CounterType.TEXT_HOUR12
							' Text:時刻(2桁：12h)
							dblWork = Now.Hour Mod 12
						Case clsCounterInfoItem.CounterType.TEXT_MINUTE
							' Text:時刻(2桁：分)
							dblWork = Now.Minute
						Case clsCounterInfoItem.CounterType.TEXT_SECOND
							' Text:時刻(2桁：秒)
							dblWork = Now.Second

						' Text network items show raw bytes per second; the receive-value item
						' stores the +0.9 only in its history.
						Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVVALUE
							If dblLan1RcvValue < 0 Then
								dblLan1RcvValue = m_objLan1Receive.NextValue
							End If
							dblWork = dblLan1RcvValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVAVE
							If dblLan1RcvValue < 0 Then
								dblLan1RcvValue = m_objLan1Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1RcvValue
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
						Case clsCounterInfoItem.CounterType.TEXT_LAN1_RCVMAX
							If dblLan1RcvValue < 0 Then
								dblLan1RcvValue = m_objLan1Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1RcvValue
							' The peak is scanned from the history of the first item in this pass
							' that needs it, then reused by later items of the same interface and
							' direction.
							If dblMaxLan1RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1RcvValue Then
										dblMaxLan1RcvValue = _
										m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							dblWork = dblMaxLan1RcvValue

						Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDVALUE
							If dblLan1SndValue < 0 Then
								dblLan1SndValue = m_objLan1Send.NextValue
							End If
							dblWork = dblLan1SndValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork
						Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDAVE
							If dblLan1SndValue < 0 Then dblLan1SndValue = m_objLan1Send.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1SndValue
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
						Case clsCounterInfoItem.CounterType.TEXT_LAN1_SNDMAX
							If dblLan1SndValue < 0 Then
								dblLan1SndValue = m_objLan1Send.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1SndValue
							If dblMaxLan1SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1SndValue Then
										dblMaxLan1SndValue = _
										m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							dblWork = dblMaxLan1SndValue

						Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVVALUE
							If dblLan2RcvValue < 0 Then dblLan2RcvValue = m_objLan2Receive.NextValue
							dblWork = dblLan2RcvValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVAVE
							If dblLan2RcvValue < 0 Then dblLan2RcvValue = m_objLan2Receive.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2RcvValue
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
						Case clsCounterInfoItem.CounterType.TEXT_LAN2_RCVMAX
							If dblLan2RcvValue < 0 Then dblLan2RcvValue = m_objLan2Receive.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2RcvValue
							If dblMaxLan2RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue( _
									   intLoopDWork) > dblMaxLan2RcvValue Then
										dblMaxLan2RcvValue = _
										m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							dblWork = dblMaxLan2RcvValue

						Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDVALUE
							If dblLan2SndValue < 0 Then
								dblLan2SndValue = m_objLan2Send.NextValue
							End If
							dblWork = dblLan2SndValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork
						Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDAVE
							If dblLan2SndValue < 0 Then dblLan2SndValue = m_objLan2Send.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2SndValue
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
						Case clsCounterInfoItem.CounterType.TEXT_LAN2_SNDMAX
							If dblLan2SndValue < 0 Then dblLan2SndValue = m_objLan2Send.NextValue
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2SndValue
							If dblMaxLan2SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue( _
									   intLoopDWork) > dblMaxLan2SndValue Then
										dblMaxLan2SndValue = _
										m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							dblWork = dblMaxLan2SndValue

						' Graphic date items are normalised by the maximums set in CreateCounter.
						' For example, DATE_MONTH_MM in December gives 11.9/11*100 = 108.2, and
						' with 12 images (step 0.11) that is frame 11, while January gives frame
						' 0.
						Case clsCounterInfoItem.CounterType.DATE_YEAR_YY
							' 年 (下２桁)
							dblWork = Now.Year Mod 100
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.DATE_MONTH_MM
							' 月 (2桁)
							dblWork = Now.Month - 0.1
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.DATE_DAY_DD
							' 日 (2桁)
							dblWork = Now.Day - 0.1
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.DATE_WEEK
							' 曜日
							dblWork = Now.DayOfWeek + 0.9
							blnCalcFlg = True

						' The per-digit date items pass the whole number plus 0.9, and the column
						' step below picks out the digit. For example, day 17 gives 17.9.
						Case clsCounterInfoItem.CounterType.DATE_YEAR_C1, clsCounterInfoItem.CounterType.DATE_YEAR_C2
							' 年(4桁)
							dblWork = Now.Year + 0.9
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.DATE_MOTH_C1, clsCounterInfoItem.CounterType.DATE_MOTH_C2
							' 月 (2桁)
							dblWork = Now.Month + 0.9
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.DATE_DAY_C1, clsCounterInfoItem.CounterType.DATE_DAY_C2
							' 日 (2桁)
							dblWork = Now.Day + 0.9
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_HOUR12
							' 時
							' Each minute adds 0.01666, plus one extra step. At minute 59 the
							' value is hour + 0.9996, so it never reaches the next hour. At minute
							' 0 it is already 0.01666 above the hour.
							dblWork = (Now.Hour Mod 12) + (0.01666 * Now.Minute) + 0.01666
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_HOUR24
							' 時
							dblWork = Now.Hour + (0.01666 * Now.Minute) + 0.01666
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_MINUTE
							' 分
							dblWork = Now.Minute + (0.01666 * Now.Second) + 0.01666
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_SECOND
							' 秒
							' Milliseconds give a smooth sweep, and 59.999 stays below 60.
							dblWork = Now.Second + (Now.Millisecond / 1000.0#)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_HOUR_C1, clsCounterInfoItem.CounterType.TIME_HOUR_C2
							' 時刻(時)
							dblWork = Now.Hour + (0.01666 * Now.Minute) + 0.01666
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_MINUTE_C1, clsCounterInfoItem.CounterType.TIME_MINUTE_C2
							' 時刻(分)
							dblWork = Now.Minute + (0.01666 * Now.Second) + 0.01666
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.TIME_SECOND_C1, clsCounterInfoItem.CounterType.TIME_SECOND_C2
							' 時刻(秒)
							dblWork = Now.Second + (Now.Millisecond / 1000.0#)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.BATTERY_NOW, clsCounterInfoItem.CounterType.TEXT_BATTERY_NOW _
						   , clsCounterInfoItem.CounterType.BATTERY_NOW_C1, clsCounterInfoItem.CounterType.BATTERY_NOW_C2 _
						   , clsCounterInfoItem.CounterType.BATTERY_NOW_C3
							' バッテリ残量
							If dblBatteryInstans < 0 Then
								' The reading is multiplied by 100 and capped at 100.
								dblBatteryInstans = BatteryStatus.BatteryLifePercent * 100
								If dblBatteryInstans > 100 Then
									dblBatteryInstans = 100
								End If
							End If
							dblWork = dblBatteryInstans
							' 端数吸収
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblWork + 0.9
						' Graphic network items scale against the recent peak, with 100 as the
						' lowest value. For example, 5000 B/s against a peak of 20000 gives 25.
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_RCVVALUE
							If dblLan1RcvValue < 0 Then
								dblLan1RcvValue = m_objLan1Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1RcvValue
							If dblMaxLan1RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1RcvValue Then
										dblMaxLan1RcvValue = _
										m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 受信状況(VALUE)
							dblWork = dblLan1RcvValue
							' IIf returns an Object, which is converted back to Double on
							' assignment.
							m_objCounterValue(intCount).dblMaxValue = IIf(dblMaxLan1RcvValue < 100, 100, dblMaxLan1RcvValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_RCVAVE
							If dblLan1RcvValue < 0 Then
								dblLan1RcvValue = m_objLan1Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1RcvValue
							If dblMaxLan1RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1RcvValue Then
										dblMaxLan1RcvValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 受信状況(AVE)
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
							m_objCounterValue(intCount).dblMaxValue = _
										IIf(dblMaxLan1RcvValue < 100, 100, dblMaxLan1RcvValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_SNDVALUE
							If dblLan1SndValue < 0 Then
								dblLan1SndValue = m_objLan1Send.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1SndValue
							If dblMaxLan1SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1SndValue Then
										dblMaxLan1SndValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 送信状況(VALUE)
							dblWork = dblLan1SndValue
							m_objCounterValue(intCount).dblMaxValue = _
										IIf(dblMaxLan1SndValue < 100, 100, dblMaxLan1SndValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN1_SNDAVE
							If dblLan1SndValue < 0 Then
								dblLan1SndValue = m_objLan1Send.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan1SndValue
							If dblMaxLan1SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan1SndValue Then
										dblMaxLan1SndValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 送信状況(AVE)
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
							m_objCounterValue(intCount).dblMaxValue = _
										IIf(dblMaxLan1SndValue < 100, 100, dblMaxLan1SndValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_RCVVALUE
							If dblLan2RcvValue < 0 Then
								dblLan2RcvValue = m_objLan2Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2RcvValue
							If dblMaxLan2RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan2RcvValue Then
										dblMaxLan2RcvValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 受信状況(VALUE)
							dblWork = dblLan2RcvValue
							m_objCounterValue(intCount).dblMaxValue = _
										   IIf(dblMaxLan2RcvValue < 100, 100, dblMaxLan2RcvValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_RCVAVE
							If dblLan2RcvValue < 0 Then
								dblLan2RcvValue = m_objLan2Receive.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2RcvValue
							If dblMaxLan2RcvValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan2RcvValue Then
										dblMaxLan2RcvValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 受信状況(AVE)
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
							m_objCounterValue(intCount).dblMaxValue = _
										   IIf(dblMaxLan2RcvValue < 100, 100, dblMaxLan2RcvValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_SNDVALUE
							If dblLan2SndValue < 0 Then
								dblLan2SndValue = m_objLan2Send.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2SndValue
							If dblMaxLan2SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan2SndValue Then
										dblMaxLan2SndValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 送信状況(VALUE)
							dblWork = dblLan2SndValue
							m_objCounterValue(intCount).dblMaxValue = _
										   IIf(dblMaxLan2SndValue < 100, 100, dblMaxLan2SndValue)
							blnCalcFlg = True
						Case clsCounterInfoItem.CounterType.NETWK_LAN2_SNDAVE
							If dblLan2SndValue < 0 Then
								dblLan2SndValue = m_objLan2Send.NextValue
							End If
							m_objCounterValue(intCount).dblCounterValue(m_intSecond) = dblLan2SndValue
							If dblMaxLan2SndValue < 0 Then
								For intLoopDWork = 0 To 59
									If m_objCounterValue(intCount).dblCounterValue(intLoopDWork) > _
									   dblMaxLan2SndValue Then
										dblMaxLan2SndValue = m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
									End If
								Next
							End If
							' 送信状況(AVE)
							dblWork = 0
							For intLoopDWork = 0 To 59
								dblWork += m_objCounterValue(intCount).dblCounterValue(intLoopDWork)
							Next
							dblWork = dblWork / 60
							m_objCounterValue(intCount).dblMaxValue = _
										   IIf(dblMaxLan2SndValue < 100, 100, dblMaxLan2SndValue)
							blnCalcFlg = True
					End Select
				End If

				' 桁表示の場合は対象桁の値を求める
				Dim dblWork2 As Double
				' The first-column types keep the ones digit with its fraction. For example, 17.9
				' Mod 10 gives 7.9, which with maximum 9 becomes 87.8, and with 10 images (step
				' 0.09) becomes frame 7.
				If (objCntType And clsCounterInfoItem.CounterType.COLUMN1_MASK) <> 0 Then	'-- 1桁目 --
					dblWork2 = (dblWork Mod 10)
					If m_objStyleInfo.CounterInfo(intCount).ZeroSuppress Then
						dblWork = dblWork2
					Else
						' A zero ones digit of a value under 10 becomes -1 unless ZeroSuppress is
						' set. The normalisation below skips -1, and the draw code leaves such
						' items undrawn.
						If (Fix(dblWork2) = 0) And (dblWork < 10) Then			'-- 整数部が0で現在値が0-9 --
							dblWork = -1										'-- 表示しない --
						Else
							dblWork = dblWork2
						End If
					End If
					blnCalcFlg = True
				ElseIf (objCntType And clsCounterInfoItem.CounterType.COLUMN2_MASK) <> 0 Then	'-- 2桁目 --
					' The tens digit with its fraction. For example, 17.9 gives 1.79, which with
					' maximum 9 becomes 19.9 and then frame 1.
					dblWork2 = (dblWork Mod 100) / 10
					If m_objStyleInfo.CounterInfo(intCount).ZeroSuppress Then
						dblWork = dblWork2
					Else
						If (Fix(dblWork2) = 0) And (dblWork < 100) Then
							dblWork = -1										'-- 表示しない --
						Else
							dblWork = dblWork2
						End If
					End If
					blnCalcFlg = True
				ElseIf (objCntType And clsCounterInfoItem.CounterType.COLUMN3_MASK) <> 0 Then	'-- 3桁目 --
					' The hundreds digit. For example, 347 Mod 1000 is 347, and 347/100 gives
					' 3.47.
					dblWork2 = (dblWork Mod 1000) / 100
					If m_objStyleInfo.CounterInfo(intCount).ZeroSuppress Then
						dblWork = dblWork2
					Else
						If (Fix(dblWork2) = 0) And (dblWork < 100) Then
							dblWork = -1									'-- 表示しない --
						Else
							dblWork = dblWork2
						End If
					End If
					blnCalcFlg = True
				End If
				' 現在値を正規化
				If blnCalcFlg And (dblWork >= 0) Then _
												 dblWork = dblWork / m_objCounterValue(intCount).dblMaxValue * 100
				' 現在値セット
				m_objCounterValue(intCount).dblCurrentValue = dblWork
			Next
			' 秒数カウンタインクリメント
			m_intSecond += 1
		Catch excp As Exception
			' After an error the index is not advanced, so the next pass writes to the same slot
			' again.
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L03) _
					   , excp))
		End Try
	End Sub

	''' <summary>
	''' 画面描画タイマーイベント処理
	''' </summary>
	''' <param name="sender">object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks>
	''' タイマー発動ごとにカウンター情報を確認し、描画アルゴリズムに従って描画する
	''' </remarks>
	Private Sub tmrDraw_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDraw.Tick

		' 再描画リクエスト
		Dim blnChangeFrame As Boolean = False
		Try
			' タイマー停止
			tmrDraw.Enabled = False

			Dim objGraph As Graphics = Graphics.FromImage(m_bmpDraw)
			Dim blnFullStyle As Boolean
			' Full style collects the changes and rebuilds the whole buffer once at the end.
			' Partial style repaints only the clip of each item that changed.
			If m_objStyleInfo.DrawStyle = clsStyleInfo.DrawStyleType.Full Then
				blnFullStyle = True
			Else
				blnFullStyle = False
			End If

			' すべてのカウンター数分描画オーダー
			Dim intCount As Integer
			' Reverse order matches the first frame, so lower-numbered items are painted last and
			' end up on top.
			For intCount = m_objStyleInfo.CounterInfo.Count - 1 To 0 Step -1
				' カウンター稼働時
				If m_objStyleInfo.CounterInfo(intCount).UseFlag = True Then
					' 表示値と現在の値が違うとき
					If m_objCounterValue(intCount).dblDisplayValue <> m_objCounterValue(intCount).dblCurrentValue Then
						' 文字表示、0-9か？
						If (CInt(m_objStyleInfo.CounterInfo(intCount).Type) And clsCounterInfoItem.CounterType.TEXT_MASK) _
						   Or (CInt(m_objStyleInfo.CounterInfo(intCount).Type) >= clsCounterInfoItem.CounterType.LOOP_COUNTER) Then
							' Text items, and types at or above LOOP_COUNTER, jump straight to the
							' target instead of sliding.
							m_objCounterValue(intCount).dblDisplayValue = m_objCounterValue(intCount).dblCurrentValue
						Else
							If m_objStyleInfo.CounterInfo(intCount).DrwaSpeed = clsCounterInfoItem.DrawSpeedType.DIRECT Then
								m_objCounterValue(intCount).dblDisplayValue = m_objCounterValue(intCount).dblCurrentValue
							ElseIf m_objCounterValue(intCount).dblDisplayValue > m_objCounterValue(intCount).dblCurrentValue Then
								' Falling values step down by dblMoveRenge and are clamped only at
								' 0. They can drop one step below the target, and the rising
								' branch then clamps them back to it on the next tick.
								m_objCounterValue(intCount).dblDisplayValue -= m_objCounterValue(intCount).dblMoveRenge
								If m_objCounterValue(intCount).dblDisplayValue < 0 Then
									m_objCounterValue(intCount).dblDisplayValue = 0
								End If
							Else
								' Rising values step up and are clamped to the target. For
								' example, going from 40 to 52 in steps of 5 gives 45, 50 and then
								' 52.
								m_objCounterValue(intCount).dblDisplayValue += m_objCounterValue(intCount).dblMoveRenge
								If m_objCounterValue(intCount).dblDisplayValue > m_objCounterValue(intCount).dblCurrentValue Then
									m_objCounterValue(intCount).dblDisplayValue = m_objCounterValue(intCount).dblCurrentValue
								End If
							End If
						End If
						If (m_objStyleInfo.CounterInfo(intCount).Type And clsCounterInfoItem.CounterType.TEXT_MASK) <> 0 Then
							' 文字表示なら
							If Not blnFullStyle Then
								' スタイル部分描画の場合のみここで描画する
								If m_objCounterValue(intCount).dblDisplayValue >= 0 Then

									' クリッピング部分ベースイメージ描画
									m_objResource.DrawBitmap(objGraph, intCount, 0 _
												, m_objStyleInfo.CounterInfo(intCount).ClipBaseRect.Location)

									' クリッピング部分テキスト描画
									Call DrawText(objGraph, m_objStyleInfo.CounterInfo(intCount), Fix(m_objCounterValue(intCount).dblDisplayValue))

									' 再描画フラグON
									blnChangeFrame = True
								End If
							End If
						Else
							' 数字ならフレームID計算
							Dim intFrameID As Integer = Fix(m_objCounterValue(intCount).dblDisplayValue _
														   * m_objCounterValue(intCount).dblImageIdRenge)

							' ゼロサプレスしないなら
							If Not m_objStyleInfo.CounterInfo(intCount).ZeroSuppress And (intFrameID = 0) Then
								' 描画しないフレームIDを設定
								intFrameID = -1
							End If

							' 定義イメージMax値を超える場合
							If intFrameID >= m_objStyleInfo.CounterInfo(intCount).ImageCount Then
								' Values above 100, as from the date and hour rules, are clamped
								' to the last image.
								intFrameID = m_objStyleInfo.CounterInfo(intCount).ImageCount - 1
							End If

							' 現在のフレームIDと異なる場合
							If m_objCounterValue(intCount).intImgID <> intFrameID Then

								' In full style only the new frame is recorded here; the redraw
								' after the loop paints it.
								If blnFullStyle Then
									' スタイル全部描画なら後でまとめて描画する
									m_objCounterValue(intCount).intImgID = intFrameID
								Else
									m_objResource.DrawBitmap(objGraph, intCount, intFrameID _
												, m_objStyleInfo.CounterInfo(intCount).ClipBaseRect.Location)

									m_objCounterValue(intCount).intImgID = intFrameID
								End If

								' 再描画フラグON
								blnChangeFrame = True
							End If
						End If
					End If
				End If
			Next

			' スタイル全部描画の時は全描画
			If blnFullStyle And blnChangeFrame Then

				' 背景を抜く
				objGraph.Clear(m_objStyleInfo.TransmitColor)

				m_objResource.DrawBaseBitmap(objGraph, New Rectangle(0, 0, m_objStyleInfo.ImageSize.Width, _
																	 m_objStyleInfo.ImageSize.Height))
				For intCount = m_objStyleInfo.CounterInfo.Count - 1 To 0 Step -1
					' 文字ならテキスト描画
					If (m_objStyleInfo.CounterInfo(intCount).Type And clsCounterInfoItem.CounterType.TEXT_MASK) <> 0 Then
						If m_objCounterValue(intCount).dblDisplayValue >= 0 Then
							' クリッピング部分ベースイメージ描画
							m_objResource.DrawBitmap(objGraph, intCount, 0 _
												, m_objStyleInfo.CounterInfo(intCount).ClipBaseRect.Location)
							' クリッピング部分テキスト描画
							Call DrawText(objGraph, m_objStyleInfo.CounterInfo(intCount) _
										  , Fix(m_objCounterValue(intCount).dblDisplayValue))
						End If
					Else
						' 数字描画
						m_objResource.DrawBitmap(objGraph, intCount, (m_objCounterValue(intCount).intImgID) _
												 , m_objStyleInfo.CounterInfo(intCount).ClipBaseRect.Location)
					End If
				Next
			End If

			objGraph.Dispose()
			objGraph = Nothing

			' 再描画リクエストなら画面に描画する
			If blnChangeFrame Then

				' Draws straight onto the window instead of invalidating, so the frame appears on
				' this tick.
				objGraph = Me.CreateGraphics

				' 書込前クリアが有効なら背景をクリアする
				If m_blnDrawBeforeClear Then
					' Clearing the window to the key colour and making that colour transparent in
					' the buffer removes pixels left over from the previous frame where the new
					' frame is transparent.
					objGraph.Clear(m_objStyleInfo.TransmitColor)
					m_bmpDraw.MakeTransparent(m_objStyleInfo.TransmitColor)
				End If

				' 表示倍率１倍以外は拡大・縮小して描画する
				If m_objStyleInfo.Zoom = 1 Then
					objGraph.DrawImage(m_bmpDraw, 0, 0)
				Else
					objGraph.DrawImage(m_bmpDraw, m_rctScreenBounds _
							   , New Rectangle(0, 0, m_bmpDraw.Width, m_bmpDraw.Height), GraphicsUnit.Pixel)
				End If
				objGraph.Dispose()
				objGraph = Nothing
			End If
			' The timer is switched back on only after a clean tick.
			tmrDraw.Enabled = True
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L04) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014002) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
			tmrDraw.Enabled = False
		End Try
	End Sub

	''' <summary>
	''' テキストを描画する
	''' </summary>
	''' <param name="objGraph">描画先</param>
	''' <param name="objCounter">描画するカウンター情報</param>
	''' <param name="lngValue">表示する値</param>
	''' <remarks></remarks>
	Public Sub DrawText(ByVal objGraph As Graphics, ByVal objCounter As clsCounterInfoItem, ByVal lngValue As Long)

		Dim strText As String = ""
		' 表示文字設定
		Try
			Dim strDrawText As String
			' Fixed text is shown exactly as typed; the value is ignored.
			If objCounter.Type = clsCounterInfoItem.CounterType.TEXT_FIXED Then
				' 固定文字表示ならそのまま表示
				strDrawText = objCounter.Text
			Else
				' 表示文字取得
				strText = lngValue.ToString

				' 表示タイプに応じる
				Select Case objCounter.Type
					Case clsCounterInfoItem.CounterType.TEXT_DATE_YYYY
						' Text:年(4桁)
						If strText.Length < 4 Then
							If objCounter.ZeroSuppress = True Then
								For intCount As Integer = 1 To 4 - strText.Length
									strText = "0" & strText
								Next
							Else
								strText = Space(4 - strText.Length) & strText
							End If
						End If
					Case clsCounterInfoItem.CounterType.TEXT_CPU_NOW, clsCounterInfoItem.CounterType.TEXT_CPU_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_MEM_NOW, clsCounterInfoItem.CounterType.TEXT_DISK_NOW _
						   , clsCounterInfoItem.CounterType.TEXT_DISK_AVE, clsCounterInfoItem.CounterType.TEXT_DISKRD_NOW _
						   , clsCounterInfoItem.CounterType.TEXT_DISKWR_NOW
						' Text:割合(3桁)
						If strText.Length < 3 Then
							If objCounter.ZeroSuppress = True Then
								For intCount As Integer = 1 To 3 - strText.Length
									strText = "0" & strText
								Next
							Else
								strText = Space(3 - strText.Length) & strText
							End If
						End If
					Case clsCounterInfoItem.CounterType.TEXT_DAE_YY, clsCounterInfoItem.CounterType.TEXT_MONTH _
						   , clsCounterInfoItem.CounterType.TEXT_DAY, clsCounterInfoItem.CounterType.TEXT_HOUR12 _
						   , clsCounterInfoItem.CounterType.TEXT_HOUR24, clsCounterInfoItem.CounterType.TEXT_MINUTE _
						   , clsCounterInfoItem.CounterType.TEXT_SECOND
						' Text:上記以外(2桁)
						If objCounter.ZeroSuppress = True Then
							For intCount As Integer = 1 To 2 - strText.Length
								strText = "0" & strText
							Next
						Else
							strText = Space(2 - strText.Length) & strText
						End If
					Case clsCounterInfoItem.CounterType.TEXT_WEEK
						' 曜日
						Select Case lngValue
							Case 0
								strText = "日"
							Case 1
								strText = "月"
							Case 2
								strText = "火"
							Case 3
								strText = "水"
							Case 4
								strText = "木"
							Case 5
								strText = "金"
							Case 6
								strText = "土"
						End Select
					Case clsCounterInfoItem.CounterType.TEXT_AMPM
						' 00:00:00-11:59:59
						If lngValue < 12 Then
							strText = "AM"
						Else
							' 12:00:00-23:59:59
							strText = "PM"
						End If

					Case clsCounterInfoItem.CounterType.TEXT_USER_NOW, clsCounterInfoItem.CounterType.TEXT_USER_AVE _
						   , clsCounterInfoItem.CounterType.TEXT_MEM_VALUE, clsCounterInfoItem.CounterType.TEXT_MEM_MAX _
						   , clsCounterInfoItem.CounterType.TEXT_LAN1_RCVVALUE, clsCounterInfoItem.CounterType.TEXT_LAN1_RCVAVE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN1_RCVMAX, clsCounterInfoItem.CounterType.TEXT_LAN1_SNDVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN1_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN1_SNDMAX _
						   , clsCounterInfoItem.CounterType.TEXT_LAN2_RCVVALUE, clsCounterInfoItem.CounterType.TEXT_LAN2_RCVAVE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN2_RCVMAX, clsCounterInfoItem.CounterType.TEXT_LAN2_SNDVALUE _
						   , clsCounterInfoItem.CounterType.TEXT_LAN2_SNDAVE, clsCounterInfoItem.CounterType.TEXT_LAN2_SNDMAX
						' Large counter, memory and network values are formatted by
						' clsCommon.ConvValue.
						strText = clsCommon.ConvValue(lngValue, objCounter.ZeroSuppress)
				End Select

				' 置き換え文字が無ければただの文字
				If objCounter.Text = "" Then
					strDrawText = strText
				Else
					' 置き換え文字を置き換える
					strDrawText = objCounter.Text.Replace("[V]", strText)
				End If
			End If

			' 文字列描画
			Using objBrush As New SolidBrush(objCounter.FontColor)
				' The text is laid out inside the item's clip rectangle in the style's font and
				' colour.
				objGraph.DrawString(strDrawText, objCounter.TextFont, objBrush, objCounter.ClipBaseRect)
			End Using
		Catch excp As Exception
			' The failure is rethrown with the template, value and rectangle, and the draw timer's
			' handler logs and reports it.
			Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L12, _
									objCounter.Text, CStr(lngValue), objCounter.ClipBaseRect.ToString), excp)
		End Try
	End Sub

	''' <summary>
	''' マウス左ボタンクリック時（押下時）
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">MouseEventArgs</param>
	''' <remarks></remarks>
	Private Sub frmMonitor_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs _
									 ) Handles Me.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Left Then
			' デスクトップ絶対座標を記録
			m_ptMousePos.X = Me.Left + e.X
			m_ptMousePos.Y = Me.Top + e.Y

			' ウィンドウの位置を記録
			m_ptWindowPos.X = Me.Left
			m_ptWindowPos.Y = Me.Top
		End If
	End Sub

	''' <summary>
	''' マウス左ボタンクリック時（解放時）
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">MouseEventArgs</param>
	''' <remarks></remarks>
	Private Sub frmMonitor_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs _
								   ) Handles Me.MouseUp
		' A move is reported only if a press was recorded and the window really moved, so a plain
		' click raises no event.
		If m_ptMousePos <> Point.Empty Then
			' 移動していれば設定変更を通知
			If m_ptWindowPos <> Me.Location Then
				RaiseEvent OnChangeSetting()
			End If
		End If

		' クリアしないとマウスダウン後の移動でウィンドウが動いてしまう
		m_ptMousePos = Point.Empty
	End Sub

	''' <summary>
	''' マウス移動操作時
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">MouseEventArgs</param>
	''' <remarks>
	''' マウス左クリックは移動処理
	''' </remarks>
	Private Sub frmMonitor_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs _
									 ) Handles Me.MouseMove
		Try
			' マウス左クリックによってウィンドウを移動する
			Dim intScreenX As Integer
			Dim intScreenY As Integer
			Dim intCounter As Integer
			' Dragging needs both the left button held and a recorded press; otherwise the mouse
			' position drives the tooltip.
			If e.Button = Windows.Forms.MouseButtons.Left And m_ptMousePos <> Point.Empty Then

				' X,Yを求める
				intScreenX = Me.Left + e.X - m_ptMousePos.X
				intScreenY = Me.Top + e.Y - m_ptMousePos.Y

				' 新しい座標に変更
				Me.Left = m_ptWindowPos.X + intScreenX
				Me.Top = m_ptWindowPos.Y + intScreenY
			Else
				' カウンター領域内ならカウンター名表示
				intCounter = GetCounterIdFromArea(e.X, e.Y)
				If intCounter >= 0 And Not lblToolTip.Visible Then
					' 表示文字
					lblToolTip.Text = m_objStyleInfo.CounterInfo(intCounter).CounterName

					' 描画画面からはみ出さない様に
					If Me.Width > (e.X + lblToolTip.Width) Then
						lblToolTip.Left = e.X
					Else
						lblToolTip.Left = Me.Width - lblToolTip.Width - 3
					End If
					If Me.Height > (e.Y + lblToolTip.Height) Then
						lblToolTip.Top = e.Y
					Else
						lblToolTip.Top = e.Y - lblToolTip.Height
					End If
					' 表示、タイマー制御
					lblToolTip.Visible = True
					' The tooltip hides itself after 5 seconds through tmrToolTip_Tick.
					tmrToolTip.Enabled = True
					tmrToolTip.Interval = 5000
				End If
			End If

			' カウンター領域内でないなら非表示
			If intCounter < 0 AndAlso lblToolTip.Visible = True Then
				lblToolTip.Visible = False
				tmrToolTip.Enabled = False
			End If

		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L05) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014003) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' マウスホイール回転時
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">MouseEventArgs</param>
	''' <remarks>
	''' 回転するとカウンターの値を0または100にする
	''' </remarks>
	Private Sub frmMonitor_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs _
									  ) Handles Me.MouseWheel
		Try
			' Forces the hovered item's target to 0 when the wheel turns up and to 100 when it
			' turns down. The next sample, within a second, overwrites it.
			Dim intCounter As Integer = GetCounterIdFromArea(e.X, e.Y)
			If intCounter >= 0 Then

				If e.Delta > 0 Then
					m_objCounterValue(intCounter).dblCurrentValue = 0
				Else
					m_objCounterValue(intCounter).dblCurrentValue = 100
				End If
			End If
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					  New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L06) _
					  , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014004) _
			 , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' 座標からカウンターIDを取得する
	''' </summary>
	''' <param name="nX">X座標</param>
	''' <param name="nY">Y座標</param>
	''' <returns>カウンターIDを返す</returns>
	''' <remarks></remarks>
	Private Function GetCounterIdFromArea(ByVal nX As Integer, ByVal nY As Integer) As Integer
		Dim intCounter As Integer = -1
		Try
			Dim intStyleCount As Integer
			Dim rctCounter As Rectangle
			' Scans in index order and returns the first enabled item under the point. Since lower
			' indexes are painted on top, overlapping items resolve to the one the user sees.
			For intStyleCount = 0 To m_objStyleInfo.CounterInfo.Count - 1
				' カウンター稼働時のみ
				If m_objStyleInfo.CounterInfo(intStyleCount).UseFlag = True Then
					' Clip rectangles are in image coordinates, so they are scaled by Zoom to
					' match the mouse position in the window.
					rctCounter = New Rectangle( _
								 CInt(m_objStyleInfo.CounterInfo(intStyleCount).ClipBaseRect.X * m_objStyleInfo.Zoom) _
								 , CInt(m_objStyleInfo.CounterInfo(intStyleCount).ClipBaseRect.Y * m_objStyleInfo.Zoom) _
								 , CInt(m_objStyleInfo.CounterInfo(intStyleCount).ClipBaseRect.Width _
								 * m_objStyleInfo.Zoom), CInt(m_objStyleInfo.CounterInfo(intStyleCount).ClipBaseRect.Height _
								 * m_objStyleInfo.Zoom))

					If rctCounter.Contains(nX, nY) = True Then
						intCounter = intStyleCount
						Exit For
					End If
				End If
			Next

			' 存在しない場合は"-1"が返る
			Return intCounter
		Catch excp As Exception
			Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L07, _
												  CStr(nX), CStr(nY)), excp)
		End Try
	End Function

	''' <summary>
	''' フォーム再描画時
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks>
	''' 最新の情報を描画する
	''' </remarks>
	Private Sub frmMonitor_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs _
								 ) Handles Me.Paint

		Try
			' バッファ生成済みなら
			If IsNothing(m_bmpDraw) = False Then
				' 表示倍率１倍以外は拡大・縮小して描画する
				If m_objStyleInfo.Zoom = 1 Then
					e.Graphics.DrawImage(m_bmpDraw, 0, 0)
				Else
					Dim objGraph As Graphics = Me.CreateGraphics()
					objGraph.DrawImage(m_bmpDraw, m_rctScreenBounds _
							 , New Rectangle(0, 0, m_bmpDraw.Width, m_bmpDraw.Height), GraphicsUnit.Pixel)
					objGraph.Dispose()
					objGraph = Nothing
				End If
			End If
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L08) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014005) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' メニュー「終了」イベント処理
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks></remarks>
	Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs _
							   ) Handles mnuClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' メニュー「ヘルプ」イベント処理
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks></remarks>
	Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs _
							  ) Handles mnuHelp.Click
		Try
			' メッセージ表示
			MessageBox.Show("まだヘルプを作っていません。 m(＿ ＿；)m　もうしばらく待ってね。", MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L09) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014006) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	' メニュー「最前面表示」イベント処理
	Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs _
								 ) Handles mnuTopMost.Click
		' TopMost is set before OnChangeSetting, so its handlers save the new choice.
		Try
			' チェック状態を反転する
			If mnuTopMost.Checked Then
				m_blnTopMost = False
				mnuTopMost.Checked = False
			Else
				m_blnTopMost = True
				mnuTopMost.Checked = True
			End If
			' TopMost設定
			TopMost = m_blnTopMost

			' 設定通知
			RaiseEvent OnChangeSetting()
		Catch excp As Exception
			Call clsLogWriter.WriteExceptionLog( _
					   New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E014L11) _
					   , excp))
			' メッセージ表示
			MessageBox.Show(clsCommon.GetMessage(modMessage.JSL_E014008) _
			   , MODULE_NM, MessageBoxButtons.OK, MessageBoxIcon.Hand)
		End Try
	End Sub

	''' <summary>
	''' メニュー「バージョン情報」イベント処理
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub mnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs _
								 ) Handles mnuVersion.Click
		' The about box is modal and is disposed as soon as it closes.
		Using objVersion As New VersionInfo()
			objVersion.ShowDialog()
		End Using
	End Sub

	''' <summary>
	''' TOOLTIP表示用タイマー　タイムアウト時処理
	''' </summary>
	''' <param name="sender">Object</param>
	''' <param name="e">EventArgs</param>
	''' <remarks>
	''' TOOLTIPを消去する
	''' </remarks>
	Private Sub tmrToolTip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs _
								  ) Handles tmrToolTip.Tick
		' タイマー無効
		tmrToolTip.Enabled = False

		' 非表示
		lblToolTip.Visible = False
	End Sub

	''' <summary>
	''' 常駐アイコンクリック時処理
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks>
	''' 最前面に移動する
	''' </remarks>
	Private Sub NotifyIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs _
								 ) Handles NotifyIcon.Click
		' Clicking the tray icon brings the monitor window to the front.
		Me.Activate()
	End Sub
End Class

End Namespace
