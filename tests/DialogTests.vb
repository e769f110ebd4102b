' The counter dialog, the performance-counter browser and the colour picker.
Public Class DialogTests

    ''' <summary>
    ''' A performance-counter path with no machine part, in the form category(instance) then
    ''' counter; several tests compare returned paths against it.
    ''' </summary>
    Private Const CPU_PATH As String = "\Processor(_Total)\% Processor Time"
    ''' <summary>
    ''' Every form shown through Shown, kept so that CloseForms can dispose them after each test.
    ''' </summary>
    Private m_lstForms As New List(Of Form)

    <TearDown>
    Public Sub CloseForms()
        For Each frmShown As Form In m_lstForms
            frmShown.Dispose()
        Next
        ' Clearing the list stops the next test from disposing forms a second time.
        m_lstForms.Clear()
        Pump(200)
    End Sub

    Private Function Shown(Of T As Form)(ByVal frmNew As T) As T
        ' The form is recorded before Show, so the teardown disposes it even if showing or a later
        ' assert fails.
        m_lstForms.Add(frmNew)
        frmNew.Show()
        Pump(400)
        Return frmNew
    End Function

    Private Shared Function Counter(ByVal strName As String, ByVal intCategory As clsCounterInfoItem.CounterCategoryType, ByVal intType As clsCounterInfoItem.CounterType) As clsCounterInfoItem
        ' Builds a bare counter item with only a name, category and type, enough for the dialog to
        ' choose which groups and type lists to offer.
        Return New clsCounterInfoItem With {.CounterName = strName, .Category = intCategory, .Type = intType}
    End Function

    Private Function CounterDialog(ByVal intSelect As Integer, ByVal ParamArray objItems() As clsCounterInfoItem) As dlgCounter
        ' The items are copied into a new list that the dialog edits. intSelect is the index of
        ' the item the dialog opens on.
        Return Shown(New dlgCounter With {.CounerList = New List(Of clsCounterInfoItem)(objItems), .SelectIndex = intSelect})
    End Function

    Private Shared Sub Click(ByVal frmOwner As Form, ByVal strButton As String)
        DirectCast(Member(frmOwner, strButton), Button).PerformClick()
    End Sub

    <Test>
    Public Sub CounterDialogKeepsAUserCounterPickedInTheBrowser()
        Dim dlg As dlgCounter = CounterDialog(0, Counter("User", clsCounterInfoItem.CounterCategoryType.USER_TYPE, clsCounterInfoItem.CounterType.USER_NOW))
        ' A user-type counter enables the group that holds the user counter path and its
        ' maximum-value settings.
        Assert.IsTrue(DirectCast(Member(dlg, "grUserCounter"), GroupBox).Enabled)

        ' This handler fills in the browser that btnRefalence opens: the Processor category, the
        ' _Total instance and the % Processor Time counter. It then presses OK, so the dialog
        ' receives CPU_PATH with no machine part.
        WhenShown(Of GarvoZo.frmPdhCounter)(
            Sub(frmBrowse)
                Dim cboCategory As ComboBox = DirectCast(Member(frmBrowse, "cboPfObject"), ComboBox)
                cboCategory.SelectedIndex = cboCategory.FindStringExact("Processor")
                DirectCast(Member(frmBrowse, "lstPhInstance"), ListBox).SelectedItem = "_Total"
                Dim lstCounters As ListBox = DirectCast(Member(frmBrowse, "lstPfCounter"), ListBox)
                lstCounters.SelectedIndex = lstCounters.FindStringExact("% Processor Time")
                Click(frmBrowse, "OK_Button")
            End Sub)
        Click(dlg, "btnRefalence")
        ' The combo boxes hold integer values, so the enum member is set through CInt.
        DirectCast(Member(dlg, "cboUserMaxValueFlag"), ComboBox).SelectedValue = CInt(clsCounterInfoItem.MaxValueFlag.MAXFIXED)
        Click(dlg, "OK_Button")

        Assert.AreEqual(DialogResult.OK, dlg.DialogResult)
        ' ChageFlag reports that OK followed an edit, and the picked path and flag are written
        ' back into the first item of CounerList.
        Assert.IsTrue(dlg.ChageFlag)
        Assert.AreEqual(CPU_PATH, dlg.CounerList(0).UserCounter)
        Assert.AreEqual(clsCounterInfoItem.MaxValueFlag.MAXFIXED, dlg.CounerList(0).UserCounterMaxValueFlag)
    End Sub

    <Test>
    Public Sub InputChecksStopPagingWithTheirMessages()
        ' Two counters give the dialog two pages, so Next has a page to move to once the checks
        ' pass.
        Dim dlg As dlgCounter = CounterDialog(0, Counter("User", clsCounterInfoItem.CounterCategoryType.USER_TYPE, clsCounterInfoItem.CounterType.USER_NOW),
                                              Counter("Text", clsCounterInfoItem.CounterCategoryType.TEXT_TYPE, clsCounterInfoItem.CounterType.TEXT_SECOND))
        Dim lstMessages As New List(Of String)
        Dim txtName As TextBox = DirectCast(Member(dlg, "txtCounterName"), TextBox)

        ' A single space counts as an empty name, and this first Next fails. Each failing Next
        ' gets one answered message box and leaves the dialog on page 1/2.
        txtName.Text = " "
        AnswerMessageBox(lstMessages)
        Click(dlg, "btnNext")
        txtName.Text = "User"
        ' With the name alone filled in, Next fails again with a different message, so the user
        ' counter path is filled in before the third attempt.
        AnswerMessageBox(lstMessages)
        Click(dlg, "btnNext")
        DirectCast(Member(dlg, "txtUserCounter"), TextBox).Text = CPU_PATH
        DirectCast(Member(dlg, "cboUserMaxValueFlag"), ComboBox).SelectedValue = CInt(clsCounterInfoItem.MaxValueFlag.FIXED)
        ' Under a fixed maximum, 0.4 is rejected because it is below one, so the third Next also
        ' fails.
        DirectCast(Member(dlg, "txtUserMaxValue"), TextBox).Text = "0.4"
        AnswerMessageBox(lstMessages)
        Click(dlg, "btnNext")
        Assert.AreEqual("1/2", DirectCast(Member(dlg, "lblPage"), Label).Text)

        ' A maximum of 50 passes every check, so this Next moves to page 2 and stores 50 in the
        ' first item.
        DirectCast(Member(dlg, "txtUserMaxValue"), TextBox).Text = "50"
        Click(dlg, "btnNext")

        Assert.AreEqual(New String() {"[JSL_W011001]" & vbCrLf & "カウンタ名を入力してください",
                                      "[JSL_W011003]" & vbCrLf & "カウンタ名を入力してください。",
                                      "[JSL_W011006]" & vbCrLf & "最大値は１以上の値を入力してください。"}, lstMessages.ToArray())
        Assert.AreEqual("2/2", DirectCast(Member(dlg, "lblPage"), Label).Text)
        Assert.AreEqual(50, dlg.CounerList(0).UserCounterMaxValue)
        ' A text counter's category is locked, and its type list holds only text types.
        Assert.IsFalse(DirectCast(Member(dlg, "cboCategoryType"), ComboBox).Enabled)
        ' Next is disabled on the last page, 2/2.
        Assert.IsFalse(DirectCast(Member(dlg, "btnNext"), Button).Enabled)
    End Sub

    <Test>
    Public Sub DiskCategoryOffersEachDigitTypeOnce()
        ' The item starts as a time counter, and switching its category to disk must rebuild the
        ' type list rather than add to the old one.
        Dim dlg As dlgCounter = CounterDialog(0, Counter("Ones", clsCounterInfoItem.CounterCategoryType.TIME_TYPE, clsCounterInfoItem.CounterType.TIME_SECOND_C1))
        DirectCast(Member(dlg, "cboCategoryType"), ComboBox).SelectedValue = CInt(clsCounterInfoItem.CounterCategoryType.DISK_TYPE)

        Dim lstTypes As List(Of Integer) = DirectCast(Member(dlg, "cboCounterType"), ComboBox).Items.Cast(Of clsCboListItem)().Select(Function(objItem) CInt(objItem.Value)).ToList()
        ' Twelve entries, all distinct, show that no disk type is listed twice. DISKWR_NOW_C3 must
        ' be among them.
        Assert.AreEqual(12, lstTypes.Distinct().Count())
        Assert.AreEqual(12, lstTypes.Count)
        Assert.Contains(CInt(clsCounterInfoItem.CounterType.DISKWR_NOW_C3), lstTypes)
    End Sub

    <Test>
    Public Sub FontAndColourGoToEveryOtherTextCounter()
        ' Two text counters and one CPU counter, so the test can tell whether "all" reaches only
        ' text items.
        Dim dlg As dlgCounter = CounterDialog(0, Counter("Hour", clsCounterInfoItem.CounterCategoryType.TEXT_TYPE, clsCounterInfoItem.CounterType.TEXT_HOUR24),
                                              Counter("Minute", clsCounterInfoItem.CounterCategoryType.TEXT_TYPE, clsCounterInfoItem.CounterType.TEXT_MINUTE),
                                              Counter("CPU", clsCounterInfoItem.CounterCategoryType.CPU_TYPE, clsCounterInfoItem.CounterType.CPU_NOW))
        Dim objColor As GarvoZo.ColorSelect = DirectCast(Member(dlg, "clrFontColor"), GarvoZo.ColorSelect)
        ' The picker handler clicks btnColor11, which gives 63,0,0, as
        ' ColourPickerFocusesTheCurrentColourAndReturnsThePick also shows.
        WhenShown(Of GarvoZo.frmColorSelect)(Sub(frmPick) Click(frmPick, "btnColor11"))
        DirectCast(Member(objColor, "btnSelect"), Button).PerformClick()
        DirectCast(Member(dlg, "lblFont"), Label).Font = New Font("DejaVu Sans", 12)

        ' btnAll asks for confirmation, and answering Yes copies the font and colour to the other
        ' text items. The CPU item keeps its black font colour.
        AnswerMessageBox(New List(Of String), DialogResult.Yes)
        Click(dlg, "btnAll")
        Click(dlg, "OK_Button")

        Dim intPicked As Integer = objColor.SelectColor.ToArgb()
        Assert.AreEqual(Color.FromArgb(63, 0, 0).ToArgb(), intPicked)
        Assert.AreEqual(intPicked, dlg.CounerList(0).FontColor.ToArgb())
        Assert.AreEqual(intPicked, dlg.CounerList(1).FontColor.ToArgb())
        ' The 12-point font set on the label reaches the second text item as its TextFont size.
        Assert.AreEqual(12.0F, dlg.CounerList(1).TextFont.Size)
        Assert.AreEqual(Color.Black.ToArgb(), dlg.CounerList(2).FontColor.ToArgb())
    End Sub

    <Test>
    Public Sub BrowserSelectsAndReturnsTheCounterPath()
        Dim frmBrowse As New GarvoZo.frmPdhCounter
        ' The path is given with a machine name before the form is shown. Once it is shown,
        ' CounterQuery returns the path without the machine part, as the first assert checks.
        frmBrowse.CounterQuery = "\\otherhost" & CPU_PATH
        Shown(frmBrowse)

        Assert.AreEqual(CPU_PATH, frmBrowse.CounterQuery)
        Dim lstCounters As ListBox = DirectCast(Member(frmBrowse, "lstPfCounter"), ListBox)
        ' The counter list holds PerformanceCounter objects, and the message box shows the help
        ' text of the selected one.
        Assert.AreEqual(DirectCast(lstCounters.SelectedItem, PerformanceCounter).CounterHelp, DirectCast(Member(frmBrowse, "txtMessage"), TextBox).Text)

        ' Choosing another instance rebuilds the query: instance 0 replaces _Total inside the
        ' parentheses.
        DirectCast(Member(frmBrowse, "lstPhInstance"), ListBox).SelectedItem = "0"
        Assert.AreEqual("\Processor(0)\% Processor Time", frmBrowse.CounterQuery)
    End Sub

    <Test>
    Public Sub ColourPickerFocusesTheCurrentColourAndReturnsThePick()
        Dim frmPick As GarvoZo.frmColorSelect = Shown(New GarvoZo.frmColorSelect With {.SelectColor = Color.FromArgb(192, 0, 192)})
        ' Buttons are tagged with their colour as three zero-padded three-digit channels, so
        ' 192,0,192 becomes 192000192, and the picker focuses the button whose tag matches
        ' SelectColor.
        Assert.AreEqual("192000192", CStr(frmPick.ActiveControl.Tag))

        ' A single click on a palette button closes the picker with OK and sets SelectColor to
        ' that button's colour.
        Click(frmPick, "btnColor11")
        Assert.AreEqual(DialogResult.OK, frmPick.DialogResult)
        Assert.AreEqual(Color.FromArgb(63, 0, 0).ToArgb(), frmPick.SelectColor.ToArgb())
    End Sub

    <Test>
    Public Sub EscapeCancelsTheColourPicker()
        Dim frmPick As GarvoZo.frmColorSelect = Shown(New GarvoZo.frmColorSelect With {.SelectColor = Color.FromArgb(1, 2, 3)})
        ' Even when 1,2,3 matches no palette button, btnElse carries it as 001002003.
        Assert.AreEqual("001002003", CStr(DirectCast(Member(frmPick, "btnElse"), Button).Tag))

        ' Escape closes the picker with Cancel and leaves SelectColor as it was given.
        Invoke(frmPick, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.AreEqual(DialogResult.Cancel, frmPick.DialogResult)
        Assert.AreEqual(Color.FromArgb(1, 2, 3).ToArgb(), frmPick.SelectColor.ToArgb())
    End Sub

End Class
