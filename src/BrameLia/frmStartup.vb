' On load, this form starts logging, loads the saved settings, and finds a style file and checks
' its version. It then runs BriviRen's monitor form modally with those settings, saves them back,
' and always exits the application. Settings live in m_objSettings. readSettingsFile must run
' first, since it is what creates that object. writeSettingFile is called from the load sequence
' and from the monitor's OnChangeSetting event.
Imports BriviRen
Imports System.Drawing

Imports System.IO
Imports System.Xml.Serialization

Namespace BrameLia
Public Class frmStartup


#Region "ﾓｼﾞｭｰﾙ内定数定義"
  ' 自己モジュール識別名
  Private Const MODULE_ID As String = "J.S Monitor SC"

  ' 自モジュール名
  Private Const MODULE_NM As String = "J.S Monitor SC"

  ' 設定ファイル名
  Private Const SETTING_FILE As String = "Setting.xml"
#End Region

#Region "ﾓｼﾞｭｰﾙ内変数定義"
  ' 設定情報情報
  Private m_objSettings As clsSetting

  ''' <summary>
  ''' WithEvents lets m_frmMonitor_OnChangeSetting handle the monitor's OnChangeSetting event while
  ''' the modal dialog is open.
  ''' </summary>
  Private WithEvents m_frmMonitor As BriviRen.frmMonitor
#End Region

#Region "ﾌｫｰﾑのｻｲｽﾞ、位置設定"
  '位置設定
  Private Sub frmStartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' This one dialog is reused for both the unreadable-file prompt and the unsupported-version
    ' prompt.
    Dim fileDlg As New OpenFileDialog

    Try

      ' Logging is set up before reading settings, so a settings read failure can already be
      ' logged.
      clsLogWriter.Initialize( _
                        Path.Combine(Application.StartupPath, "Log.txt"), _
                        Path.Combine(Application.StartupPath, "Error.txt"), _
                        Path.Combine(Application.StartupPath, "Debug.txt"), _
                        False, 1024000L)

      '設定ファイル読込み
      readSettingsFile()

      ' スタイルを読み込む
      Dim objFileMgr As New clsFileManager

      Dim objStyle As BriviRen.clsStyleInfo
      Try
        ' If the saved style path does not exist, which includes the empty default on first run,
        ' the code falls back to a *.jss file in the startup folder and saves that choice. If
        ' there is none, the unchanged path is still passed to ReadStyleFile, and any exception
        ' leads to the prompt below.
        If Not IO.File.Exists(m_objSettings.StyleFileName) Then
          Dim files() As String = Directory.GetFiles(Application.StartupPath, "*.jss")
          If files.Length > 0 Then
            ' Sorting makes the fallback repeatable. With B.jss and A.jss present, A.jss is chosen
            ' whatever order GetFiles returns.
            Array.Sort(files)
            m_objSettings.StyleFileName = files(0)
            writeSettingFile()
          End If
        End If
        objFileMgr.ReadStyleFile(m_objSettings.StyleFileName)
        objStyle = objFileMgr.StyleInfo
      Catch ex As Exception
        ' Cancelling the prompt returns, and the Finally block still exits the application. An
        ' exception while reading the chosen file is not caught here; it reaches the outer Catch.
        MessageBox.Show(CStr(BriviRen.clsCommon.GetMessage(modMessage.JSM_E001001)), MODULE_NM, _
                              MessageBoxButtons.OK, MessageBoxIcon.Error)
        fileDlg.Filter = "ｽﾀｲﾙ定義ﾌｧｲﾙ (*.jss)|*.jss|全て(*.*)|*.*"
        fileDlg.FileName = ""
        fileDlg.Multiselect = False
        If fileDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
          Return
        Else
          m_objSettings.StyleFileName = fileDlg.FileName
          objFileMgr.ReadStyleFile(m_objSettings.StyleFileName)
          objStyle = objFileMgr.StyleInfo
          writeSettingFile()
        End If
      End Try

      If Not objStyle.CheckSupportVersion() Then
        MessageBox.Show(CStr(BriviRen.clsCommon.GetMessage(modMessage.JSM_E001002)), MODULE_NM, _
                              MessageBoxButtons.OK, MessageBoxIcon.Warning)
        fileDlg.Filter = "ｽﾀｲﾙ定義ﾌｧｲﾙ (*.jss)|*.jss|全て(*.*)|*.*"
        fileDlg.FileName = ""
        fileDlg.Multiselect = False
        If fileDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
          Return
        Else
          m_objSettings.StyleFileName = fileDlg.FileName
          objFileMgr.ReadStyleFile(m_objSettings.StyleFileName)
          objStyle = objFileMgr.StyleInfo
          writeSettingFile()
        End If
      End If

      ' The resource comes from the same file manager, so it belongs to the style file read last.
      Dim objResource As clsMonitorResource = objFileMgr.Resource()

      'フォームの初期設定
      m_frmMonitor = New frmMonitor
      With m_frmMonitor
        .StyleInfo = objStyle
        .Resource = objResource
        .TestMode = False
        .StartPosition = FormStartPosition.Manual
        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
        .ShowInTaskbar = False

        ' 位置の調整
        Dim rect As Rectangle = Screen.PrimaryScreen.Bounds
        ' The saved position is accepted only if X lies between the screen's left edge minus 10
        ' and its right edge plus 30, and likewise for Y. On a 1920x1080 screen at the origin,
        ' that means X from -10 to 1950 and Y from -10 to 1110. If the position is rejected,
        ' TopMost is forced off and Location is left unset.
        If rect.X > (m_objSettings.WindowsPos.X + 10) Or _
          rect.Y > (m_objSettings.WindowsPos.Y + 10) Or _
           (rect.X + rect.Width) < (m_objSettings.WindowsPos.X - 30) Or _
           (rect.Y + rect.Height) < (m_objSettings.WindowsPos.Y - 30) Then
          .TopMost = False
        Else
          .TopMost = m_objSettings.TopMost
          .Location = m_objSettings.WindowsPos
        End If

        ' スタイルファイル名の調整
        .StyleFileName = m_objSettings.StyleFileName
        .DrawBeforeClear = m_objSettings.DrawBeforeclear

        ' Talbetia スタート
        .ShowDialog(Me)

        ' 設定情報の保存
        m_objSettings.TopMost = .TopMost
        ' This copy-back after the dialog closes covers top-most, position and style file.
        ' DrawBeforeClear is saved only by m_frmMonitor_OnChangeSetting.
        m_objSettings.WindowsPos = .Location
        m_objSettings.StyleFileName = .StyleFileName

        ' ShowDialog does not dispose the form when it closes, so it is disposed explicitly here.
        .Dispose()
        m_frmMonitor = Nothing
      End With
      writeSettingFile()

    Catch ex As Exception
      ' 起動に失敗した場合のメッセージ
      clsLogWriter.WriteExceptionLog(New ApplicationException( _
                                     CStr(clsCommon.GetMessage(modMessage.JSM_E001L01)), ex))
      MessageBox.Show(CStr(BriviRen.clsCommon.GetMessage(modMessage.JSM_E001003)), MODULE_NM, _
                               MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      ' Every path ends the application here, including a cancelled prompt and a startup error, so
      ' the program's lifetime is this load handler.
      Application.Exit()
    End Try

  End Sub
#End Region

#Region "設定ファイル処理"
  ''' <summary>
  ''' If the file is missing, defaults are used. If deserialization fails, the error is logged and
  ''' defaults are used. Either way, m_objSettings is non-null afterwards, which the load sequence
  ''' relies on.
  ''' </summary>
  Private Sub readSettingsFile()
    Dim filePath As String = ""
    Try
      filePath = Path.Combine(Application.StartupPath, SETTING_FILE)
      If File.Exists(filePath) Then
        Dim ser As New XmlSerializer(GetType(clsSetting))
        ' The file is closed on failure as well, so that it can be written again.
        Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
          m_objSettings = DirectCast(ser.Deserialize(fs), clsSetting)
        End Using
      Else
        m_objSettings = New clsSetting
      End If

    Catch ex As Exception
      clsLogWriter.WriteExceptionLog(New ApplicationException( _
                                     CStr(clsCommon.GetMessage(modMessage.JSM_E001L02, filePath)), ex))
      If m_objSettings Is Nothing Then
        m_objSettings = New clsSetting
      End If
    End Try
  End Sub
#End Region

#Region "終了処理"
  ''' <summary>
  ''' Raised by the open monitor. All four settings are copied and written at once, so the file
  ''' reflects changes before the dialog closes. A failure is logged and shown, and does not close
  ''' the monitor.
  ''' </summary>
  Private Sub m_frmMonitor_OnChangeSetting() Handles m_frmMonitor.OnChangeSetting
    ' ＪＳ Monitor　のデータを保存する
    Try
      With m_frmMonitor
        m_objSettings.TopMost = .TopMost
        m_objSettings.WindowsPos = .Location
        m_objSettings.StyleFileName = .StyleFileName
        m_objSettings.DrawBeforeclear = .DrawBeforeClear
      End With
      writeSettingFile()

    Catch ex As Exception
      clsLogWriter.WriteExceptionLog(New ApplicationException( _
                                     CStr(clsCommon.GetMessage(modMessage.JSM_E001L03)), ex))
      MessageBox.Show(CStr(BriviRen.clsCommon.GetMessage(modMessage.JSM_E001004)), MODULE_NM, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' FileMode.Create replaces any existing Setting.xml with the current m_objSettings. A failure is
  ''' only logged, with no message shown, and callers carry on.
  ''' </summary>
  Private Sub writeSettingFile()
    Dim filePath As String = ""
    Try
      filePath = Path.Combine(Application.StartupPath, SETTING_FILE)
      Dim ser As New XmlSerializer(GetType(clsSetting))
      Dim fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
      ser.Serialize(fs, m_objSettings)
      fs.Close()

    Catch ex As Exception
      clsLogWriter.WriteExceptionLog(New ApplicationException( _
                                     CStr(clsCommon.GetMessage(modMessage.JSM_E001L04, filePath)), ex))
    End Try

  End Sub
#End Region


End Class
End Namespace
