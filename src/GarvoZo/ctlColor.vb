' Implements a color-picker user control: 48 preset buttons, each with a nine-digit RGB string in
' its Tag, plus a button that opens a ColorDialog for any other color. Every way of picking writes
' the shared m_clrColor field, repaints lblColor and lblRGB, then raises SelectColor with the new
' color. The Color property is read by Load, and tmrStart then moves focus to the preset matching
' that color or, failing that, to btnElse.
Namespace GarvoZo
Public Class ctlColor

    ''' <summary>
    ''' The current color, shared by the property, every picking handler and the timer. It starts as
    ''' white until a caller sets Color.
    ''' </summary>
    Private m_clrColor As Color = Color.White
    ''' <summary>
    ''' An upper bound of 47 gives 48 slots, one per preset button, so the handlers and tmrStart can
    ''' loop over the presets.
    ''' </summary>
    Private m_btnColor(47) As Button

    Public Sub New()
        ' この呼び出しは、デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        'TAGの値を置く配列を作成
        m_btnColor(0) = btnColor11
        m_btnColor(1) = btnColor12
        m_btnColor(2) = btnColor13
        m_btnColor(3) = btnColor14
        m_btnColor(4) = btnColor15
        m_btnColor(5) = btnColor16
        m_btnColor(6) = btnColor17
        m_btnColor(7) = btnColor18
        m_btnColor(8) = btnColor21
        m_btnColor(9) = btnColor22
        m_btnColor(10) = btnColor23
        m_btnColor(11) = btnColor24
        m_btnColor(12) = btnColor25
        m_btnColor(13) = btnColor26
        m_btnColor(14) = btnColor27
        m_btnColor(15) = btnColor28
        m_btnColor(16) = btnColor31
        m_btnColor(17) = btnColor32
        m_btnColor(18) = btnColor33
        m_btnColor(19) = btnColor34
        m_btnColor(20) = btnColor35
        m_btnColor(21) = btnColor36
        m_btnColor(22) = btnColor37
        m_btnColor(23) = btnColor38
        m_btnColor(24) = btnColor41
        m_btnColor(25) = btnColor42
        m_btnColor(26) = btnColor43
        m_btnColor(27) = btnColor44
        m_btnColor(28) = btnColor45
        m_btnColor(29) = btnColor46
        m_btnColor(30) = btnColor47
        m_btnColor(31) = btnColor48
        m_btnColor(32) = btnColor51
        m_btnColor(33) = btnColor52
        m_btnColor(34) = btnColor53
        m_btnColor(35) = btnColor54
        m_btnColor(36) = btnColor55
        m_btnColor(37) = btnColor56
        m_btnColor(38) = btnColor57
        m_btnColor(39) = btnColor58
        m_btnColor(40) = btnColor61
        m_btnColor(41) = btnColor62
        m_btnColor(42) = btnColor63
        m_btnColor(43) = btnColor64
        m_btnColor(44) = btnColor65
        m_btnColor(45) = btnColor66
        m_btnColor(46) = btnColor67
        m_btnColor(47) = btnColor68

        'イベント追加
        For Each btn As Button In m_btnColor
            ' All presets share these two handlers, and the sender tells them which button was
            ' used.
            AddHandler btn.Click, AddressOf Button_Click
            AddHandler btn.KeyDown, AddressOf Button_KeyDown
        Next

    End Sub

    Private Sub ctlColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'タイマーの設定
        tmrStart.Interval = 200     '0.2秒
        ' Focus is chosen on the first tick, 0.2 seconds after Load, rather than in Load itself.
        tmrStart.Enabled = True

        'その他の色
        lblElse.BackColor = Color.White

        'プロパティーにセットされた色で再描画
        lblColor.BackColor = m_clrColor
        ' The 000 format pads each channel to three digits. For example, R=5 shows as "R:005".
        lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)

    End Sub

    '//////////////////////////////////////////////////
    '自分のカラーを読み書きするためのプロパティ
    Public Property Color() As Color
        Set(ByVal Value As Color)
            ' The setter only stores the value. lblColor and lblRGB are painted from it in Load
            ' and in the picking handlers.
            m_clrColor = Value
        End Set
        Get
            Return m_clrColor
        End Get
    End Property

    '//////////////////////////////////////////////////
    'イベントを発生させる場合の設定
    Public Event SelectColor(ByVal sender As Object, ByVal e As SelectColor_Args)

    '引数クラス
    Public Class SelectColor_Args
        Inherits System.EventArgs
        Public clrColor As Color    '選択された前景色
        '
        Public Sub New(ByVal p_clrColor As Color)
            Me.clrColor = p_clrColor
        End Sub
    End Class

    '//////////////////////////////////////////////////
    'Buttonをクリックしたときの処理
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        Dim strTag As String = btn.Tag
        ' Tag must hold nine digits: three each for red, green and blue. Each slice is converted
        ' implicitly to Integer. For example, "255128000" gives R=255, G=128, B=0.
        Dim intR As Integer = strTag.Substring(0, 3)
        Dim intG As Integer = strTag.Substring(3, 3)
        Dim intB As Integer = strTag.Substring(6, 3)
        ' FromArgb with three arguments makes an opaque color, and each part must lie in 0–255.
        m_clrColor = Color.FromArgb(intR, intG, intB)
        lblColor.BackColor = m_clrColor
        lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)
        'イベント発生
        RaiseEvent SelectColor(Me, New SelectColor_Args(m_clrColor))

    End Sub

    '//////////////////////////////////////////////////
    '文字色選択パレットのKeyDownプロシージャ
    Private Sub Button_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Return on a preset picks it the same way as a click. Space is left to the button, which
        ' clicks itself on it.
        If e.KeyCode = Keys.Return Then

            ' Same parsing and repaint as Button_Click.
            Dim btn As Button = DirectCast(sender, Button)

            Dim strTag As String = btn.Tag
            Dim intR As Integer = strTag.Substring(0, 3)
            Dim intG As Integer = strTag.Substring(3, 3)
            Dim intB As Integer = strTag.Substring(6, 3)

            m_clrColor = Color.FromArgb(intR, intG, intB)
            lblColor.BackColor = m_clrColor
            lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)
            'イベント発生
            RaiseEvent SelectColor(Me, New SelectColor_Args(m_clrColor))

        End If

    End Sub

    '//////////////////////////////////////////////////
    'その他をクリックしたときの処理
    Private Sub btnElse_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnElse.Click

        ' Using disposes the dialog once it closes.
        Using cdlgColor As New ColorDialog
            ' The dialog opens on the current color.
            cdlgColor.Color = m_clrColor
            cdlgColor.FullOpen = True    'カスタムカラーを表示する
            ' On Cancel nothing changes and no event is raised.
            If cdlgColor.ShowDialog(Me) = DialogResult.OK Then
                m_clrColor = cdlgColor.Color
                ' lblElse keeps showing the last custom color, apart from the preset colors.
                lblElse.BackColor = cdlgColor.Color
                lblColor.BackColor = m_clrColor
                lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)
                RaiseEvent SelectColor(Me, New SelectColor_Args(m_clrColor))
            End If
        End Using

    End Sub

    '//////////////////////////////////////////////////
    'タイマーTickイベント
    '画面表示後、色の選択を行う
    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        'このタイマーは一度フォーカスセットできればよい
        tmrStart.Enabled = False

        ' Builds the current color in the same nine-digit form as the preset Tags, so a plain
        ' string match finds its preset. Alpha is ignored.
        Dim strTag As String = String.Format("{0:000}{1:000}{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)

        For Each c As Button In m_btnColor
            If c.Tag = strTag Then
                c.Focus()
                lblBack.Visible = False
                ' Returns early so the btnElse fallback below runs only when no preset matches.
                Return
            End If
        Next

        'その他の色ボタン
        btnElse.Tag = String.Format("{0:000}{1:000}{2:000}", m_clrColor.R, m_clrColor.G, m_clrColor.B)
        ' With no matching preset, the color is stored in btnElse.Tag in the same nine-digit form
        ' and shown on lblElse. Focus then goes to btnElse.
        btnElse.Focus()
        lblElse.BackColor = m_clrColor
        ' lblBack is hidden on both paths, but only after focus has been set.
        lblBack.Visible = False

    End Sub

End Class
End Namespace
