' A line-style picker: six buttons each stand for a width and dash pattern, a numeric up-down box
' gives the width, and a picture box previews the chosen pen. The click and Enter-key handlers
' share one mapping from a button's Tag string to that state. After mapping, they refresh the
' preview and raise SelectLine with the width and dash style. Properties set before the control
' loads decide which button gets focus on a one-shot timer tick and what the width box shows. A
' width of 0 means no line.
Option Explicit On 
Option Strict On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Namespace GarvoZo
Public Class ctlLine

#Region "自分で作るinitialize"

    Public Event SelectLine(ByVal sender As Object, ByVal e As SelectLine_Args)
    ''' <summary>
    ''' Carries the chosen width and dash style to SelectLine handlers; the constructor takes the
    ''' style as an Integer and casts it back to DashStyle.
    ''' </summary>
    Public Class SelectLine_Args
        Inherits EventArgs
        Public intLienWidth As Integer
        Public intDashStyle As DashStyle
        Public Sub New(ByVal p_intLineWidth As Integer, ByVal p_intDashStyle As Integer)
            intLienWidth = p_intLineWidth
            intDashStyle = CType(p_intDashStyle, DashStyle)
        End Sub
    End Class

    ''' <summary>
    ''' Holds the six style buttons, with index 0 as the no-line button, so the constructor can wire
    ''' the same two handlers to each of them.
    ''' </summary>
    Private m_btnLine(5) As Button


    ''' <summary>
    ''' Width 0 means no line; the paint handler and the width box handler both act only when the
    ''' value is above 0.
    ''' </summary>
    Private m_intLineWidth As Integer = 1
    Private m_intDashStyle As DashStyle = DashStyle.Solid

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' コントロールへのイベント割り当て
        m_btnLine(0) = btnNone
        m_btnLine(1) = btnLine1
        m_btnLine(2) = btnLine2
        m_btnLine(3) = btnLine3
        m_btnLine(4) = btnLine4
        m_btnLine(5) = btnLine5
        For Each btn As Button In m_btnLine
            With btn
                AddHandler .Click, AddressOf Button_Click
                AddHandler .KeyDown, AddressOf Button_KeyDown
            End With
        Next

    End Sub

#End Region

#Region "プロパティ"

    Public Property LienWidth() As Integer
        Get
            Return (m_intLineWidth)
        End Get
        Set(ByVal Value As Integer)
            m_intLineWidth = Value
        End Set
    End Property

    Public Property DashStyle() As DashStyle
        Get
            Return (m_intDashStyle)
        End Get
        Set(ByVal Value As DashStyle)
            m_intDashStyle = Value
        End Set
    End Property

#End Region


#Region "クリック"

    'コントロールクリック
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      
        ' Tag "0" sets width 0 with no line, and "1" to "5" take the width from updWidth with
        ' Solid, Dot, Dash, DashDot and DashDotDot. Any other Tag leaves the state as it was but
        ' still refreshes the preview and raises the event.
        Select Case CType(CType(sender, Button).Tag, String)
            Case "0"
                m_intLineWidth = 0
                m_intDashStyle = Drawing2D.DashStyle.Solid
            Case "1"
                m_intLineWidth = Convert.ToInt32(updWidth.Value)
                m_intDashStyle = Drawing2D.DashStyle.Solid
            Case "2"
                m_intLineWidth = Convert.ToInt32(updWidth.Value)
                m_intDashStyle = Drawing2D.DashStyle.Dot
            Case "3"
                m_intLineWidth = Convert.ToInt32(updWidth.Value)
                m_intDashStyle = Drawing2D.DashStyle.Dash
            Case "4"
                m_intLineWidth = Convert.ToInt32(updWidth.Value)
                m_intDashStyle = Drawing2D.DashStyle.DashDot
            Case "5"
                m_intLineWidth = Convert.ToInt32(updWidth.Value)
                m_intDashStyle = Drawing2D.DashStyle.DashDotDot
        End Select

        ' The label always shows the width box value, even after "0" has set the stored width to
        ' 0.
        lblWidth.Text = updWidth.Value & " dot"

        picWidth.Refresh()

        RaiseEvent SelectLine(Me, New SelectLine_Args(m_intLineWidth, m_intDashStyle))
    End Sub

    Private Sub Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Space is left to the button, which clicks itself on it.
        If e.KeyCode = Keys.Enter Then
            ' Repeats the click mapping step for step, so a change to one Select Case has to be
            ' copied into the other.
            Select Case CType(CType(sender, Button).Tag, String)
                Case "0"
                    m_intLineWidth = 0
                    m_intDashStyle = Drawing2D.DashStyle.Solid
                Case "1"
                    m_intLineWidth = Convert.ToInt32(updWidth.Value)
                    m_intDashStyle = Drawing2D.DashStyle.Solid
                Case "2"
                    m_intLineWidth = Convert.ToInt32(updWidth.Value)
                    m_intDashStyle = Drawing2D.DashStyle.Dot
                Case "3"
                    m_intLineWidth = Convert.ToInt32(updWidth.Value)
                    m_intDashStyle = Drawing2D.DashStyle.Dash
                Case "4"
                    m_intLineWidth = Convert.ToInt32(updWidth.Value)
                    m_intDashStyle = Drawing2D.DashStyle.DashDot
                Case "5"
                    m_intLineWidth = Convert.ToInt32(updWidth.Value)
                    m_intDashStyle = Drawing2D.DashStyle.DashDotDot
            End Select

            lblWidth.Text = updWidth.Value & " dot"

            picWidth.Refresh()

            RaiseEvent SelectLine(Me, New SelectLine_Args(m_intLineWidth, m_intDashStyle))
        End If
    End Sub

#End Region

#Region "Load"

    Private Sub ctlLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Focus and the width box are set on the first tick, 200 ms after Load, rather than here.
        tmrStart.Interval = 200
        tmrStart.Enabled = True
    End Sub

    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        ' Disabled first so the tick body runs only once per load.
        tmrStart.Enabled = False
   
        ' With LienWidth 3 and DashStyle Dash, btnLine3 gets focus and the box shows 3; with width
        ' 0 the box shows 1 and btnNone gets focus. Setting updWidth.Value fires ValueChanged,
        ' which raises SelectLine when the width is above 0.
        If m_intLineWidth > 0 Then
            Select Case m_intDashStyle
                Case DashStyle.Solid : btnLine1.Focus()
                Case DashStyle.Dot : btnLine2.Focus()
                Case DashStyle.Dash : btnLine3.Focus()
                Case DashStyle.DashDot : btnLine4.Focus()
                Case DashStyle.DashDotDot : btnLine5.Focus()
            End Select
            updWidth.Value = m_intLineWidth
        Else
            updWidth.Value = 1
            btnNone.Focus()
        End If

        lblWidth.Text = updWidth.Value & " dot"

    End Sub

#End Region


#Region "ペイント"

    Private Sub picWidth_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picWidth.Paint
        If m_intLineWidth > 0 Then
            ' Draws a fixed sample from x 50 to x 120 at y 11 using the current width and dash
            ' pattern; nothing is drawn for width 0.
            Using pen As New Pen(Color.Black, m_intLineWidth)
                pen.DashStyle = m_intDashStyle
                e.Graphics.DrawLine(pen, 50, 11, 120, 11)
            End Using
        End If
    End Sub

#End Region


   
    Private Sub updWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles updWidth.ValueChanged
       lblWidth.Text = updWidth.Value & " dot"
        ' A new width takes effect only while a line is selected, so after "0" the box can change
        ' without leaving the no-line state or raising SelectLine.
        If m_intLineWidth > 0 Then
            m_intLineWidth = Convert.ToInt32(updWidth.Value)
            picWidth.Refresh()
            RaiseEvent SelectLine(Me, New SelectLine_Args(m_intLineWidth, m_intDashStyle))
        End If
    End Sub
End Class
End Namespace
