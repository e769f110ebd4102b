' A modal palette dialog that lets the user pick a color and hands it back through SelectColor
' together with a DialogResult. The constructor gathers the 48 palette buttons into one array and
' wires them to shared click and hover handlers. Each button's Tag holds a nine-digit string with
' three digits per channel for red, green and blue. Shortly after load, a timer looks for the
' button whose Tag matches the current color and focuses it; if none matches, the color goes on
' the btnElse button and lblElse label instead. The caller should set SelectColor before showing
' the dialog.
Namespace GarvoZo
Public Class frmColorSelect
    Private m_clrSelectColor As Color = Color.White
    ''' <summary>
    ''' Upper bound 47 gives 48 slots, filled row by row below; tmrStart_Tick searches them in this
    ''' order and focuses the first match.
    ''' </summary>
    Private m_btnColor(47) As Button
    Public Sub New()

        InitializeComponent()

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

        ' btnElse gets only hover here, since its Click is bound with Handles; its Tag stays unset
        ' until tmrStart_Tick fills it, so hovering it clears lblRGB.
        AddHandler btnElse.MouseMove, AddressOf Button_MouseMove

        For Each obj As Button In m_btnColor
            AddHandler obj.Click, AddressOf Button_Click
            AddHandler obj.MouseMove, AddressOf Button_MouseMove
        Next
    End Sub

    Private Sub frmColorSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The focus search waits 200 ms so it runs after the form is on screen, when Focus can
        ' take effect.
        tmrStart.Interval = 200
        tmrStart.Enabled = True

        lblElse.BackColor = Color.White
        lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrSelectColor.R, m_clrSelectColor.G, m_clrSelectColor.B)
    End Sub

    Public Property SelectColor() As Color
        Get
            Return m_clrSelectColor
        End Get
        Set(ByVal value As Color)
            m_clrSelectColor = value
        End Set
    End Property

    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Tag must have at least nine digits or Substring throws; for example "255128000"
        ' gives r=255, g=128, b=0, and FromArgb makes the color fully opaque.
        Dim sColor As String = CStr(CType(sender, Button).Tag)
        Dim r As Integer = CInt(sColor.Substring(0, 3))
        Dim g As Integer = CInt(sColor.Substring(3, 3))
        Dim b As Integer = CInt(sColor.Substring(6, 3))

        m_clrSelectColor = Color.FromArgb(r, g, b)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim sColor As String = CStr(CType(sender, Button).Tag)
        ' An unset Tag converts to Nothing, which VB compares equal to "".
        If sColor = "" Then
            lblRGB.Text = ""
        Else
            ' The digits are shown as stored, so leading zeros stay, matching the {0:000} format
            ' used elsewhere.
            lblRGB.Text = String.Format("R:{0} G:{1} B:{2}", sColor.Substring(0, 3), sColor.Substring(3, 3), sColor.Substring(6, 3))
        End If
    End Sub

    Private Sub frmColorSelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnElse_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElse.Click
        '色の設定ダイアログの表示
        Dim cdColor As New ColorDialog

        ' The system dialog opens on the current color; if it is cancelled, this form stays open
        ' and the color is unchanged.
        cdColor.Color = m_clrSelectColor
        cdColor.FullOpen = True

        If cdColor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_clrSelectColor = cdColor.Color
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub tmrStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        tmrStart.Enabled = False
        ' Same layout as the Tags, so Color.FromArgb(0, 128, 255) becomes "000128255" and can
        ' match a Tag by string comparison.
        Dim sColor As String = String.Format("{0:000}{1:000}{2:000}", m_clrSelectColor.R, m_clrSelectColor.G, m_clrSelectColor.B)

        For Each obj As Button In m_btnColor
            If obj.Tag = sColor Then
                obj.Focus()
                lblBack.Visible = False
                Exit Sub
            End If
        Next

        '発見できなかったのとは Else に設定
        btnElse.Tag = String.Format("{0:000}{1:000}{2:000}", m_clrSelectColor.R, m_clrSelectColor.G, m_clrSelectColor.B)
        btnElse.Focus()
        lblElse.BackColor = m_clrSelectColor
        lblRGB.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrSelectColor.R, m_clrSelectColor.G, m_clrSelectColor.B)
        ' lblBack is hidden on both paths, once focus has been placed.
        lblBack.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '取り消しｷｬﾝｾﾙ
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Escape in frmColorSelect_KeyDown takes the same Cancel path.
        Me.Close()
    End Sub
End Class
End Namespace
