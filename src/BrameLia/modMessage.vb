' Message texts that frmStartup passes to clsCommon.GetMessage, each starting with its bracketed
' ID. Texts with an L in the ID go to the exception log; JSM_E001L02 and JSM_E001L04 take the
' settings file path as {0}. The other texts are shown in message boxes.
Namespace BrameLia
''' <summary>
''' Friend keeps these constants visible only within this assembly.
''' </summary>
Friend Module modMessage


  '[JSM_E001L01]J.S Monitor SC 起動失敗
  Public Const JSM_E001L01 As String = "[JSM_E001L01]J.S Monitor SC 起動失敗"
  '[JSM_E001L02]設定ファイル読込失敗 ファイル名[{0}]
  Public Const JSM_E001L02 As String = "[JSM_E001L02]設定ファイル読込失敗 ファイル名[{0}]"
  '[JSM_E001L03]設定ファイル変更イベント処理失敗
  Public Const JSM_E001L03 As String = "[JSM_E001L03]設定ファイル変更イベント処理失敗"
  '[JSM_E001L04]設定ファイル保存失敗 ファイル名[{0}]
  Public Const JSM_E001L04 As String = "[JSM_E001L04]設定ファイル保存失敗 ファイル名[{0}]"

  '[JSM_E001001]\nスタイルファイルが読み込めませんでした。新しいスタイルファイルを指定してください。
  Public Const JSM_E001001 As String = _
  "[JSM_E001001]\nスタイルファイルが読み込めませんでした。新しいスタイルファイルを指定してください。"

  '[JSM_E001002]\n指定されたスタイルファイルのバージョンに対応していません。
  Public Const JSM_E001002 As String = _
  "[JSM_E001002]\n指定されたスタイルファイルのバージョンに対応していません。"

  '[JSM_E001003]\nJ.S Monitor SC の起動に失敗しました。
  Public Const JSM_E001003 As String = _
  "[JSM_E001003]\nJ.S Monitor SC の起動に失敗しました。"

  '[JSM_E001004]\n設定ファイル変更イベント処理に失敗しました。
  Public Const JSM_E001004 As String = _
  "[JSM_E001004]\n設定ファイル変更イベント処理に失敗しました。"

  '[JSM_E001005]\n指定されたリソースファイルのバージョンに対応していません。
  Public Const JSM_E001005 As String = _
  "[JSM_E001005]\n指定されたリソースファイルのバージョンに対応していません。"

End Module
End Namespace
