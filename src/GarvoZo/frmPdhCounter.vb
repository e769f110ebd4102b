' Lets the user pick a Windows performance counter by cascading from a category combo box to an
' instance list to a counter list, and converts between that selection and a counter path string.
' The CounterQuery setter only parses a path into three stored names. SetQuery, which Load calls
' after filling the categories, then moves each list to the matching entry. The m_blnDraw flag
' blocks the category and instance handlers while one of them is refilling lists, and also before
' Load has run.
Namespace GarvoZo
Public Class frmPdhCounter
    Private m_blnDraw As Boolean
    Private m_strCategoryNm As String
    Private m_strInstanceNm As String
    Private m_strCounterNm As String
    Private Sub frmPdhCounter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Turned on before the first selection so that setting SelectedIndex below runs
            ' cboPfObject_SelectedIndexChanged, which fills the instance and counter lists from
            ' the first category.
            m_blnDraw = True
            Me.cboPfObject.Items.Clear()
            Dim pfObjs() As PerformanceCounterCategory
            pfObjs = PerformanceCounterCategory.GetCategories
            For i As Integer = 0 To pfObjs.Length - 1
                Me.cboPfObject.Items.Add(pfObjs(i))
            Next
            ' The combo box holds category objects, so DisplayMember makes it show each object's
            ' CategoryName.
            Me.cboPfObject.DisplayMember = "CategoryName"
            If Me.cboPfObject.Items.Count > 0 Then
                Me.cboPfObject.SelectedIndex = 0
            End If
            ' Applies any names stored earlier by the CounterQuery setter. If none match, the
            ' first-item defaults stay selected.
            Call SetQuery()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Property CounterQuery() As String
        Get
            '\Processor(*)\%Processor Time
            ' \\MyComputer\Processor(0)\% Processor Time
            Dim strCategory As String = String.Empty
            ' Builds a path from the current selections. For example, Processor, _Total and %
            ' Processor Time give \Processor(_Total)\% Processor Time. A category without
            ' instances gives the two-part form, such as \Memory\Available Bytes.
            Dim strCounter As String = String.Empty
            Dim strInstanceNm As String = String.Empty

            If Me.cboPfObject.Items.Count > 0 Then
                strCategory = DirectCast(Me.cboPfObject.SelectedItem, PerformanceCounterCategory).CategoryName
            End If
            
            If Me.lstPhInstance.Items.Count > 0 Then
                strInstanceNm = Me.lstPhInstance.SelectedItem.ToString
            End If

            If Me.lstPfCounter.Items.Count > 0 Then
                strCounter = DirectCast(Me.lstPfCounter.SelectedItem, PerformanceCounter).CounterName
            End If

            If strInstanceNm.Length > 0 Then
                Return String.Format("\{0}({1})\{2}", strCategory, strInstanceNm, strCounter)
            Else
                Return String.Format("\{0}\{1}", strCategory, strCounter)
            End If
        End Get
        Set(ByVal Value As String)
            '\Processor(*)\%Processor Time
            ' \\MyComputer\Processor(0)\% Processor Time
            Const V_STR_PARENTHESIS As String = "("
            Dim strPathParts() As String
            Dim intParenthesis As Integer
            ' Cleared first so that an empty Value leaves all three names empty.
            m_strCategoryNm = String.Empty
            m_strCounterNm = String.Empty
            m_strInstanceNm = String.Empty
            If Value.Length > 0 Then
                ' A leading double backslash marks a machine-qualified path.
                If Value.Substring(0, 2) = "\\" Then
                    '\\MyComputer\Processor(0)\% Processor Time
                    strPathParts = Value.Split(New Char() {"\"c})
                    ' Splitting \\PC\Processor(0)\% Processor Time on backslashes gives "", "",
                    ' "PC", "Processor(0)", "% Processor Time". Index 3 therefore holds the
                    ' category with its instance, and index 4 holds the counter.
                    m_strCategoryNm = strPathParts(3)
                    m_strInstanceNm = strPathParts(3)
                    m_strCounterNm = strPathParts(4)
                Else
                    '\Processor(*)\%Processor Time
                    strPathParts = Value.Split(New Char() {"\"c})
                    ' Splitting \Processor(*)\% Processor Time gives "", "Processor(*)", "%
                    ' Processor Time", so the indexes shift down by two.
                    m_strCategoryNm = strPathParts(1)
                    m_strInstanceNm = strPathParts(1)
                    m_strCounterNm = strPathParts(2)
                End If
                '\Processor(*)      => カテゴリ + インスタンス
                intParenthesis = m_strCategoryNm.IndexOf(V_STR_PARENTHESIS)
                If intParenthesis > 0 Then
                    ' For Processor(0), IndexOf returns 9, so the category becomes Processor. The
                    ' instance starts at 10 with length 12 - 11 = 1, giving "0". The minus 2 drops
                    ' both parentheses.
                    m_strCategoryNm = m_strCategoryNm.Substring(0, intParenthesis)
                    m_strInstanceNm = m_strInstanceNm.Substring(intParenthesis + 1, m_strInstanceNm.Length - (intParenthesis + 2))
                Else
                    m_strInstanceNm = "" 'インスタンスのない場合を考慮
                End If
            End If
        End Set
    End Property

    ' インスタンスを持つカテゴリの場合と
    ' インスタンスを持たないカテゴリでは
    ' 意味合いが異なる
    Private Sub cboPfObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPfObject.SelectedIndexChanged
        ' Setting lstPhInstance.SelectedIndex below would otherwise run the instance handler in
        ' the middle of this refill. The flag makes that handler exit, and this method loads the
        ' counters itself.
        If Not m_blnDraw Then Exit Sub
        Try
            m_blnDraw = False
            Me.lstPfCounter.Items.Clear()
            Me.lstPhInstance.Items.Clear()
            If Me.cboPfObject.SelectedIndex >= 0 Then
                Dim objPerformanceCounterCategory As PerformanceCounterCategory = DirectCast(Me.cboPfObject.SelectedItem, PerformanceCounterCategory)
                Dim strInstanceNameList() As String = objPerformanceCounterCategory.GetInstanceNames()
                For i As Integer = 0 To strInstanceNameList.Length - 1
                    Me.lstPhInstance.Items.Add(strInstanceNameList(i))
                Next
                If Me.lstPhInstance.Items.Count > 0 Then
                    Me.lstPhInstance.SelectedIndex = 0
                End If
                Dim pfCounters() As PerformanceCounter
                If Me.lstPhInstance.Items.Count > 0 Then
                    ' A category with instances must be asked for counters of a named instance.
                    ' The parameterless overload is used when the category reports no instances.
                    pfCounters = objPerformanceCounterCategory.GetCounters(Me.lstPhInstance.SelectedItem.ToString)
                Else
                    pfCounters = objPerformanceCounterCategory.GetCounters()
                End If
                For i As Integer = 0 To pfCounters.Length - 1
                    Me.lstPfCounter.Items.Add(pfCounters(i))
                Next
                Me.lstPfCounter.DisplayMember = "CounterName"
                If Me.lstPfCounter.Items.Count > 0 Then
                    Me.lstPfCounter.SelectedIndex = 0
                End If
            End If
        Finally
            ' Restored in Finally so that an exception from the counter calls does not leave every
            ' later selection change ignored.
            m_blnDraw = True
        End Try
    End Sub

    Private Sub lstPhInstance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPhInstance.SelectedIndexChanged
        If Not m_blnDraw Then Exit Sub
        Try
            m_blnDraw = False
            ' Remembered so that switching instance keeps the same counter position. If the new
            ' list has 5 counters, index 3 is kept. If it has only 2, the selection falls back to
            ' 0. When nothing was selected, -1 is kept, which leaves the list unselected.
            Dim intCntSelectedIndex As Integer = Me.lstPfCounter.SelectedIndex
            Me.lstPfCounter.Items.Clear()
            If Me.cboPfObject.SelectedIndex >= 0 Then
                Dim objPerformanceCounterCategory As PerformanceCounterCategory = DirectCast(Me.cboPfObject.SelectedItem, PerformanceCounterCategory)
                Dim pfCounters() As PerformanceCounter
                If Me.lstPhInstance.Items.Count > 0 AndAlso Me.lstPhInstance.SelectedItem IsNot Nothing Then
                    pfCounters = objPerformanceCounterCategory.GetCounters(Me.lstPhInstance.SelectedItem.ToString)
                Else
                    pfCounters = objPerformanceCounterCategory.GetCounters()
                End If
                For i As Integer = 0 To pfCounters.Length - 1
                    Me.lstPfCounter.Items.Add(pfCounters(i))
                Next
                Me.lstPfCounter.DisplayMember = "CounterName"
                If Me.lstPfCounter.Items.Count > 0 Then
                    If Me.lstPfCounter.Items.Count > intCntSelectedIndex Then
                        Me.lstPfCounter.SelectedIndex = intCntSelectedIndex
                    Else
                        Me.lstPfCounter.SelectedIndex = 0
                    End If
                End If
            End If
        Finally
            m_blnDraw = True
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no m_blnDraw guard, so the help text follows every selection change,
    ''' including those made while the other handlers refill the list.
    ''' </summary>
    Private Sub lstPfCounter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPfCounter.SelectedIndexChanged
        Me.txtMessage.Text = ""
        If Me.lstPfCounter.Items.Count > 0 Then
            Dim objPerformanceCounter As PerformanceCounter = DirectCast(Me.lstPfCounter.SelectedItem, PerformanceCounter)
            Me.txtMessage.Text = objPerformanceCounter.CounterHelp
        End If
    End Sub

    ''' <summary>
    ''' The order matters. Selecting the category first runs its handler, which rebuilds the
    ''' instance and counter lists. Selecting the instance then rebuilds the counters before the
    ''' counter name is searched. An unmatched name leaves that list's current selection unchanged.
    ''' </summary>
    Public Sub SetQuery()
        If Me.cboPfObject.Items.Count > 0 Then
            For i As Integer = 0 To Me.cboPfObject.Items.Count - 1 'まず必要なカテゴリ情報
                If m_strCategoryNm = DirectCast(Me.cboPfObject.Items(i), System.Diagnostics.PerformanceCounterCategory).CategoryName Then
                    Me.cboPfObject.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        If Me.lstPhInstance.Items.Count > 0 Then
            For i As Integer = 0 To Me.lstPhInstance.Items.Count - 1 'インスタンス
                If m_strInstanceNm = Me.lstPhInstance.Items(i).ToString Then
                    Me.lstPhInstance.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        If Me.lstPfCounter.Items.Count > 0 Then
            For i As Integer = 0 To Me.lstPfCounter.Items.Count - 1 'カウンタ本体
                If Me.m_strCounterNm = DirectCast(Me.lstPfCounter.Items(i), System.Diagnostics.PerformanceCounter).CounterName Then
                    Me.lstPfCounter.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close lets a modal caller tell OK from Cancel. CounterQuery
        ' reads the list selections directly, so it still returns the chosen path after closing.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
