' A user control that shows the chosen color as a label's background with its RGB values and lets
' the user pick another through a dialog. The color flows from the property or the dialog into
' SetDisplay, which repaints the label.
Namespace GarvoZo
Public Class ColorSelect

    Event ChangeSelectColor(ByVal sender As Object, ByVal e As ChangeSelectColor_Args)
    Public Class ChangeSelectColor_Args
        Inherits EventArgs

        Public clrColor As Color

        Public Sub New(ByVal p_clrColor As Color)
            clrColor = p_clrColor
        End Sub
    End Class

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '外観用
    Private Sub ColorSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetDisplay()
    End Sub

    '選択ボタンを押した時
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Using winColorSelect As New frmColorSelect

            ' Places the dialog 21 pixels below the control's top-left corner, in screen
            ' coordinates.
            winColorSelect.Location = Me.PointToScreen(New Point(0, 21))
            winColorSelect.SelectColor = m_clrSelectColor
            If winColorSelect.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                m_clrSelectColor = winColorSelect.SelectColor
                SetDisplay()

                ' Raised only when the dialog returns OK; setting SelectColor from code repaints
                ' but raises no event.
                RaiseEvent ChangeSelectColor(Me, New ChangeSelectColor_Args(m_clrSelectColor))

            End If
        End Using
    End Sub


    Private m_clrSelectColor As Color = Color.White
    '選択している色プロパティ
    Public Property SelectColor() As Color
        Get
            Return m_clrSelectColor
        End Get
        Set(ByVal value As Color)
            m_clrSelectColor = value
            SetDisplay()
        End Set
    End Property

    Private Sub SetDisplay()
        ' Any channel below 63 gives white text; e.g. (200,200,40) gets white because B is under
        ' 63.
        If m_clrSelectColor.R < 63 Or m_clrSelectColor.G < 63 Or m_clrSelectColor.B < 63 Then
            lblColor.ForeColor = Color.White
        Else
            lblColor.ForeColor = Color.Black
        End If

        lblColor.BackColor = m_clrSelectColor
        ' Each channel is zero-padded to three digits, e.g. 7 shows as R:007.
        lblColor.Text = String.Format("R:{0:000} G:{1:000} B:{2:000}", m_clrSelectColor.R, m_clrSelectColor.G, m_clrSelectColor.B)
    End Sub

End Class
End Namespace
