' Holds the program's fixed message texts as string constants, each named by a code that the text
' also carries in brackets at its start. Codes with an L before their last two digits are short
' texts with no line break marker. The other warning and error texts place the bracketed code,
' then \n, then a sentence meant for display. The two I-coded texts have no bracketed code at all.
' Some texts contain {0}, {1} or {2} placeholders to be filled by String.Format, and several codes
' share the same wording while keeping distinct codes.
Namespace BriviRen
''' <summary>
''' As a Friend Module, its constants are visible across the assembly and can be used without the
''' module name. Visual Basic string literals have no escape sequences, so each \n here is stored as
''' a backslash followed by n. Any line break on display depends on the code that shows the text.
''' When a text with placeholders goes through String.Format, the arguments must cover the highest
''' index used. For example, JSL_E014L12 uses {0} to {2}, so it needs three values, and fewer throw
''' a FormatException. Each bracketed code matches its constant name, which links a logged or shown
''' message back to its constant.
''' </summary>
Friend Module modMessage

	'===============================================================================
	'  クラス名     : modMessage
	'  機能         : メッセージ定数定義情報管理
	'===============================================================================

	' =========================================
	' メッセージ定数定義
	' =========================================

	''' <summary>ストリームコピー失敗</summary>
	Public Const JSL_E001L01 As String = "[JSL_E001L01]ストリームコピー失敗"
	''' <summary>ストリーム⇒文字列変換処理失敗</summary>
	Public Const JSL_E001L02 As String = "[JSL_E001L02]ストリーム⇒文字列変換処理失敗"
	''' <summary>文字列⇒ストリーム変換処理失敗</summary>
	Public Const JSL_E001L03 As String = "[JSL_E001L03]文字列⇒ストリーム変換処理失敗"

	''' <summary>ファイルロックオープンエラー ファイル名[{0}]</summary>
	Public Const JSL_E002L01 As String = "[JSL_E002L01]ファイルロックオープンエラー ファイル名[{0}]"

	''' <summary>リソースデータ作成失敗</summary>
	Public Const JSL_E003L01 As String = "[JSL_E003L01]リソースデータ作成失敗"
	''' <summary>リソースファイル読込処理失敗</summary>
	Public Const JSL_E003L02 As String = "[JSL_E003L02]リソースファイル読込処理失敗"
	''' <summary>リソースファイル書込処理失敗</summary>
	Public Const JSL_E003L03 As String = "[JSL_E003L03]リソースファイル書込処理失敗"
	''' <summary>透過色設定失敗　設定色[{0}]</summary>
	Public Const JSL_E003L04 As String = "[JSL_E003L04]透過色設定失敗　設定色[{0}]"
	''' <summary>ビットマップ描画失敗　カウンタＩＤ[{0}] ＩＤ[{1}]　位置[{2}]</summary>
	Public Const JSL_E003L05 As String = "[JSL_E003L05]ビットマップ描画失敗　カウンタＩＤ[{0}] ＩＤ[{1}]　位置[{2}]"
	''' <summary>Ver.1.0.1 リソースデータ読込処理失敗</summary>
	Public Const JSL_E003L06 As String = "[JSL_E003L06]Ver.1.0.1 リソースデータ読込処理失敗"
	''' <summary>Ver.1.0.2 リソースデータ読込処理失敗</summary>
	Public Const JSL_E003L07 As String = "[JSL_E003L07]Ver.1.0.2 リソースデータ読込処理失敗"
	''' <summary>ベースビットマップ描画失敗　位置[{0}]</summary>
	Public Const JSL_E003L09 As String = "[JSL_E003L09]ベースビットマップ描画失敗　位置[{0}]"

	''' <summary>リソースデータ作成失敗</summary>
    Public Const JSL_E004L01 As String = "[JSL_E004L01]リソースデータ作成失敗"
	''' <summary>透過色設定失敗　設定色[{0}]</summary>
    Public Const JSL_E004L03 As String = "[JSL_E004L03]透過色設定失敗　設定色[{0}]"
	''' <summary>ビットマップ描画失敗　ＩＤ[{0}]　位置[{1}]　サイズ[{2}]</summary>
    Public Const JSL_E004L04 As String = "[JSL_E004L04]ビットマップ描画失敗　ＩＤ[{0}]　位置[{1}]　サイズ[{2}]"
    ''' <summary>クリップRegion作成処理失敗　OffsetX[{0}]　OffsetY[{1}]</summary>
    Public Const JSL_E004L05 As String = "[JSL_E004L05]クリップRegion作成処理失敗　OffsetX[{0}]　OffsetY[{1}]"
    ''' <summary>カウンタリソースデータ作成失敗</summary>
    Public Const JSL_E004L06 As String = "[JSL_E004L06]カウンタリソースデータ作成失敗"
    ''' <summary>ベースイメージ設定処理失敗</summary>
    Public Const JSL_E004L07 As String = "[JSL_E004L07]ベースイメージ設定処理失敗"
	
    ''' <summary>スタイルファイル読込失敗　ファイル名[{0}]</summary>
	Public Const JSL_E005L01 As String = "[JSL_E005L01]スタイルファイル読込失敗　ファイル名[{0}]"
	''' <summary>スタイルファイル保存失敗　ファイル名[{0}]</summary>
	Public Const JSL_E005L02 As String = "[JSL_E005L02]スタイルファイル保存失敗　ファイル名[{0}]"
	''' <summary>プロジェクトファイル読込失敗　ファイル名[{0}]</summary>
	Public Const JSL_E005L03 As String = "[JSL_E005L03]プロジェクトファイル読込失敗　ファイル名[{0}]"
	''' <summary>プロジェクトファイル保存失敗　ファイル名[{0}]</summary>
	Public Const JSL_E005L04 As String = "[JSL_E005L04]プロジェクトファイル保存失敗　ファイル名[{0}]"
	''' <summary>スタイルファイル読込処理失敗（ファイル識別子が一致しません） ファイル名[{0}]</summary>
	Public Const JSL_E005L05 As String = "[JSL_E005L05]スタイルファイル読込処理失敗（ファイル識別子が一致しません） ファイル名[{0}]"

	''' <summary>このカウンタのフォントを全てのカウンタに設定してもよろしいですか？</summary>
	Public Const JSL_I011001 As String = "このカウンタのフォントを全てのカウンタに設定してもよろしいですか？"

	''' <summary>カウンタ名を入力してください</summary>
	Public Const JSL_W011001 As String = "[JSL_W011001]\nカウンタ名を入力してください"
	''' <summary>同じカウンタ名が存在します。名称を変更してください。</summary>
	Public Const JSL_W011002 As String = "[JSL_W011002]\n同じカウンタ名が存在します。名称を変更してください。"
	''' <summary>カウンタ名を入力してください。</summary>
	Public Const JSL_W011003 As String = "[JSL_W011003]\nカウンタ名を入力してください。"
	''' <summary>最大値を入力してください。</summary>
	Public Const JSL_W011004 As String = "[JSL_W011004]\n最大値を入力してください。"
	''' <summary>最大値を数値で入力してください。</summary>
	Public Const JSL_W011005 As String = "[JSL_W011005]\n最大値を数値で入力してください。"
	''' <summary>最大値は１以上の値を入力してください。</summary>
	Public Const JSL_W011006 As String = "[JSL_W011006]\n最大値は１以上の値を入力してください。"
	''' <summary>カウンタタイプを選択してください。</summary>
	Public Const JSL_W011007 As String = "[JSL_W011007]\nカウンタタイプを選択してください。"

	''' <summary>画面ロードイベント処理失敗</summary>
	Public Const JSL_E011L01 As String = "[JSL_E011L01]画面ロードイベント処理失敗"
	''' <summary>画面描画処理失敗</summary>
	Public Const JSL_E011L02 As String = "[JSL_E011L02]画面描画処理失敗"
	''' <summary>「前カウンタ移動」ボタンクリック失敗</summary>
	Public Const JSL_E011L03 As String = "[JSL_E011L03]「前カウンタ移動」ボタンクリック失敗"
	''' <summary>「次カウンタ移動」ボタンクリック失敗</summary>
	Public Const JSL_E011L04 As String = "[JSL_E011L04]「次カウンタ移動」ボタンクリック失敗"
	''' <summary>データ設定処理失敗</summary>
	Public Const JSL_E011L05 As String = "[JSL_E011L05]データ設定処理失敗"
	''' <summary>入力チェック処理失敗</summary>
	Public Const JSL_E011L06 As String = "[JSL_E011L06]入力チェック処理失敗"
	''' <summary>「ＯＫ」ボタンクリック処理失敗</summary>
	Public Const JSL_E011L07 As String = "[JSL_E011L07]「ＯＫ」ボタンクリック処理失敗"
	''' <summary>「カウンタ参照」ボタンクリック処理失敗</summary>
	Public Const JSL_E011L08 As String = "[JSL_E011L08]「カウンタ参照」ボタンクリック処理失敗"
	''' <summary>「フォント」ボタンクリック処理失敗</summary>
	Public Const JSL_E011L09 As String = "[JSL_E011L09]「フォント」ボタンクリック処理失敗"
	''' <summary>「色」ボタンクリック処理失敗</summary>
	Public Const JSL_E011L10 As String = "[JSL_E011L10]「色」ボタンクリック処理失敗"
	''' <summary>「全て」ボタンクリック処理失敗</summary>
	Public Const JSL_E011L11 As String = "[JSL_E011L11]「全て」ボタンクリック処理失敗"

	''' <summary>カウンタ編集画面の表示に失敗しました。</summary>
	Public Const JSL_E011001 As String = "[JSL_E011001]\nカウンタ編集画面の表示に失敗しました。"
	''' <summary>前カウンタ移動に失敗しました。</summary>
	Public Const JSL_E011002 As String = "[JSL_E011002]\n前カウンタ移動に失敗しました。"
	''' <summary>次カウンタ移動に失敗しました。</summary>
	Public Const JSL_E011003 As String = "[JSL_E011003]\n次カウンタ移動に失敗しました。"
	''' <summary>変更内容の保存に失敗しました。</summary>
	Public Const JSL_E011004 As String = "[JSL_E011004]\n変更内容の保存に失敗しました。"
	''' <summary>カウンタの参照画面の表示に失敗しました。</summary>
	Public Const JSL_E011005 As String = "[JSL_E011005]\nカウンタの参照画面の表示に失敗しました。"
	''' <summary>フォントの指定に失敗しました。</summary>
	Public Const JSL_E011006 As String = "[JSL_E011006]\nフォントの指定に失敗しました。"
	''' <summary>フォント色の指定に失敗しました。</summary>
	Public Const JSL_E011007 As String = "[JSL_E011007]\nフォント色の指定に失敗しました。"
	''' <summary>全てのカウンタにフォント設定処理に失敗しました。</summary>
	Public Const JSL_E011008 As String = "[JSL_E011008]\n全てのカウンタにフォント設定処理に失敗しました。"

	''' <summary>カウンタの編集画面表示失敗</summary>
	Public Const JSL_E012L01 As String = "[JSL_E012L01]カウンタの編集画面表示失敗"
	''' <summary>カテゴリ選択処理失敗</summary>
	Public Const JSL_E012L02 As String = "[JSL_E012L02]カテゴリ選択処理失敗"

	''' <summary>カウンタの編集画面表示失敗に失敗しました。</summary>
	Public Const JSL_E012001 As String = "[JSL_E012001]\nカウンタの編集画面表示失敗に失敗しました。"
	''' <summary>カテゴリ選択処理に失敗しました。</summary>
	Public Const JSL_E012002 As String = "[JSL_E012002]\nカテゴリ選択処理に失敗しました。"

	''' <summary>このチェックをＯＮにすると表示がちらつく場合があります。</summary>
	Public Const JSL_I013001 As String = "このチェックをＯＮにすると表示がちらつく場合があります。"

	''' <summary>画面ロードイベント処理失敗</summary>
	Public Const JSL_W013001 As String = "[JSL_W013001]\n画面ロードイベント処理失敗"
	''' <summary>同じカウンタ名が存在します。名称を変更してください。</summary>
	Public Const JSL_W013002 As String = "[JSL_W013002]\n同じカウンタ名が存在します。名称を変更してください。"
	''' <summary>編集するカウンタが選択されていません。</summary>
	Public Const JSL_W013003 As String = "[JSL_W013003]\n編集するカウンタが選択されていません。"

	''' <summary>画面ロードイベント処理失敗</summary>
	Public Const JSL_E013L01 As String = "[JSL_E013L01]画面ロードイベント処理失敗"
	''' <summary>カウンタリスト描画失敗</summary>
	Public Const JSL_E013L02 As String = "[JSL_E013L02]カウンタリスト描画失敗"
	''' <summary>カウンタ一覧ダブルクリック処理失敗</summary>
	Public Const JSL_E013L03 As String = "[JSL_E013L03]カウンタ一覧ダブルクリック処理失敗"
	''' <summary>「編集」ボタンクリック処理失敗</summary>
	Public Const JSL_E013L04 As String = "[JSL_E013L04]「編集」ボタンクリック処理失敗"
	''' <summary>「スタイル読込」ボタンクリック処理失敗</summary>
	Public Const JSL_E013L05 As String = "[JSL_E013L05]「スタイル読込」ボタンクリック処理失敗"
	''' <summary>「ＯＫ」ボタンクリック処理失敗</summary>
	Public Const JSL_E013L06 As String = "[JSL_E013L06]「ＯＫ」ボタンクリック処理失敗"

	''' <summary>設定編集画面の表示に失敗しました。</summary>
	Public Const JSL_E013001 As String = "[JSL_E013001]\n設定編集画面の表示に失敗しました。"
	''' <summary>変更内容の保存に失敗しました。</summary>
	Public Const JSL_E013002 As String = "[JSL_E013002]\n変更内容の保存に失敗しました。"
	''' <summary>変更内容の保存に失敗しました。</summary>
	Public Const JSL_E013003 As String = "[JSL_E013003]\n変更内容の保存に失敗しました。"
	''' <summary>指定されたスタイルファイルのバージョンに対応していません。</summary>
	Public Const JSL_E013004 As String = "[JSL_E013004]\n指定されたスタイルファイルのバージョンに対応していません。"
	''' <summary>スタイルファイルの読込に失敗しました。</summary>
	Public Const JSL_E013005 As String = "[JSL_E013005]\nスタイルファイルの読込に失敗しました。"
	''' <summary>変更内容の保存に失敗しました。</summary>
	Public Const JSL_E013006 As String = "[JSL_E013006]\n変更内容の保存に失敗しました。"

	''' <summary>画面ロードイベント処理失敗</summary>
	Public Const JSL_E014L01 As String = "[JSL_E014L01]画面ロードイベント処理失敗"
	''' <summary>カウンター作成処理失敗</summary>
	Public Const JSL_E014L02 As String = "[JSL_E014L02]カウンター作成処理失敗"
	''' <summary>カウンター値取得タイマーイベント処理失敗</summary>
	Public Const JSL_E014L03 As String = "[JSL_E014L03]カウンター値取得タイマーイベント処理失敗"
	''' <summary>画面描画タイマーイベント処理失敗</summary>
	Public Const JSL_E014L04 As String = "[JSL_E014L04]画面描画タイマーイベント処理失敗"
	''' <summary>マウス移動イベント処理失敗</summary>
	Public Const JSL_E014L05 As String = "[JSL_E014L05]マウス移動イベント処理失敗"
	''' <summary>マウスホイール回転イベント処理失敗</summary>
	Public Const JSL_E014L06 As String = "[JSL_E014L06]マウスホイール回転イベント処理失敗"
	''' <summary>カウンタＩＤ取得処理失敗　X:[{0}]　Y:[{1}]</summary>
	Public Const JSL_E014L07 As String = "[JSL_E014L07]カウンタＩＤ取得処理失敗　X:[{0}]　Y:[{1}]"
	''' <summary>画面描画処理失敗</summary>
	Public Const JSL_E014L08 As String = "[JSL_E014L08]画面描画処理失敗"
	''' <summary>メニュー「ヘルプ」処理失敗</summary>
	Public Const JSL_E014L09 As String = "[JSL_E014L09]メニュー「ヘルプ」処理失敗"
	''' <summary>メニュー「設定」ボタンクリック処理失敗</summary>
	Public Const JSL_E014L10 As String = "[JSL_E014L10]メニュー「設定」ボタンクリック処理失敗"
	''' <summary>メニュー「最前面表示」ボタンクリック処理失敗</summary>
	Public Const JSL_E014L11 As String = "[JSL_E014L11]メニュー「最前面表示」ボタンクリック処理失敗"
	''' <summary>テキスト描画失敗　テキスト[{0}]　値[{1}]　位置[{2}]</summary>
	Public Const JSL_E014L12 As String = "[JSL_E014L12]テキスト描画失敗　テキスト[{0}]　値[{1}]　位置[{2}]"

	''' <summary>Sample Monitor SC の起動に失敗しました。</summary>
	Public Const JSL_E014001 As String = "[JSL_E014001]\nSample Monitor SC の起動に失敗しました。"
	''' <summary>画面の描画に失敗しました。</summary>
	Public Const JSL_E014002 As String = "[JSL_E014002]\n画面の描画に失敗しました。"
	''' <summary>マウス移動イベント処理に失敗しました。</summary>
	Public Const JSL_E014003 As String = "[JSL_E014003]\nマウス移動イベント処理に失敗しました。"
	''' <summary>マウスホイール回転イベント処理に失敗しました。</summary>
	Public Const JSL_E014004 As String = "[JSL_E014004]\nマウスホイール回転イベント処理に失敗しました。"
	''' <summary>画面の描画に失敗しました。</summary>
	Public Const JSL_E014005 As String = "[JSL_E014005]\n画面の描画に失敗しました。"
	''' <summary>ヘルプの表示に失敗しました。</summary>
	Public Const JSL_E014006 As String = "[JSL_E014006]\nヘルプの表示に失敗しました。"
	''' <summary>変更内容の保存に失敗しました。</summary>
	Public Const JSL_E014007 As String = "[JSL_E014007]\n変更内容の保存に失敗しました。"
	''' <summary>最前面表示に失敗しました。</summary>
	Public Const JSL_E014008 As String = "[JSL_E014008]\n最前面表示に失敗しました。"

End Module
End Namespace
