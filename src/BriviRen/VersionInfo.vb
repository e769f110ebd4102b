Imports System.IO

Namespace BriviRen
Public NotInheritable Class VersionInfo

#Region "ロードイベント処理"

    '===============================================================================
	'  機能     : ロードイベント処理
	'  引数     : sender As Object  
	'             e As System.EventArgs  
	'  戻り値   : 無し
	'===============================================================================
	Private Sub VersionInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		' タイトルの設定
        If My.Application.Info.Title <> "" Then
            ' With a non-empty title such as "Foo", the caption becomes "Foo のバージョン情報".
            Me.Text = String.Format("{0} のバージョン情報", My.Application.Info.Title)
        Else
            ' When the title is empty, the assembly name is used instead, and everything from its
            ' last dot onward is removed, so "My.App" gives "My のバージョン情報".
            Me.Text = String.Format("{0} のバージョン情報", System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName))
        End If
		' バージョン表示用ラベルにバージョン情報を設定
        Me.lblInfo.Text = String.Format("Version: {0}", My.Application.Info.Version.ToString)
		Me.lblCopyright.Text = My.Application.Info.Copyright
	End Sub
#End Region

#Region "ＯＫボタンクリック処理"

    '===============================================================================
	'  機能     : OKボタンの処理
	'  引数     : sender As System.Object  
	'             e As System.EventArgs  
	'  戻り値   : 無し
	'===============================================================================
	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		Me.Close()

	End Sub
#End Region

End Class
End Namespace
