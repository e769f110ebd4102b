' The monitor window on the shipped style, shown the way frmStartup shows it.
Public Class MonitorTests

    Private m_strDir As String
    ''' <summary>
    ''' A copy of the sample style in the temp directory, so tests that save settings never touch
    ''' the shared test file.
    ''' </summary>
    Private m_strStyleFile As String
    Private m_frmMonitor As frmMonitor
    ''' <summary>
    ''' Counts OnChangeSetting events. m_blnTopMostAtChange records TopMost at the moment the event
    ''' is raised, not afterwards.
    ''' </summary>
    Private m_intChanges As Integer
    Private m_blnTopMostAtChange As Boolean

    <SetUp>
    Public Sub ShowMonitor()
        m_strDir = NewTempDir()
        m_strStyleFile = Path.Combine(m_strDir, "Sample.jss")
        File.Copy(TestFile("Sample.jss"), m_strStyleFile)
        Dim objFileMgr As New clsFileManager
        ' The monitor takes its style and resource from the same clsFileManager read, as the
        ' startup form gives them.
        objFileMgr.ReadStyleFile(m_strStyleFile)

        m_intChanges = 0
        ' A fixed location of 100,100 with no border makes client and screen arithmetic
        ' predictable: the drag test expects exactly 130,120.
        m_frmMonitor = New frmMonitor With {.StyleInfo = objFileMgr.StyleInfo, .Resource = objFileMgr.Resource,
                                            .StyleFileName = m_strStyleFile, .StartPosition = FormStartPosition.Manual,
                                            .FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False,
                                            .Location = New Point(100, 100)}
        AddHandler m_frmMonitor.OnChangeSetting,
            Sub()
                m_intChanges += 1
                m_blnTopMostAtChange = m_frmMonitor.TopMost
            End Sub
        m_frmMonitor.Show()
        Pump(300)
    End Sub

    <TearDown>
    Public Sub CloseMonitor()
        m_frmMonitor.Dispose()
        Pump(200)
    End Sub

    Private Function CounterState(ByVal intCounter As Integer, ByVal strField As String) As Object
        ' Reads one entry of the monitor's private m_objCounterValue array by reflection, then a
        ' field of that entry by name. GetField with no binding flags finds only public instance
        ' fields.
        Dim objItem As Object = DirectCast(Member(m_frmMonitor, "m_objCounterValue"), Array).GetValue(intCounter)
        Return objItem.GetType().GetField(strField).GetValue(objItem)
    End Function

    Private Sub StopSampling()
        ' Setting both due time and period to Infinite stops further timer callbacks, so the
        ' bitmap and the counter values stop changing before they are compared.
        DirectCast(Member(m_frmMonitor, "m_objCounterThread"), Threading.Timer).Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
    End Sub

    Private Sub MouseEvent(ByVal strEvent As String, ByVal intButton As MouseButtons, ByVal intX As Integer, ByVal intY As Integer, Optional ByVal intDelta As Integer = 0)
        ' The click count is 0 and the delta is used only by the wheel event.
        Invoke(m_frmMonitor, strEvent, New MouseEventArgs(intButton, 0, intX, intY, intDelta))
    End Sub

    Private Function ToolTip() As Label
        Return DirectCast(Member(m_frmMonitor, "lblToolTip"), Label)
    End Function

    Private Function MenuItem(ByVal strName As String) As ToolStripMenuItem
        Return DirectCast(Member(m_frmMonitor, strName), ToolStripMenuItem)
    End Function

    ' Sets the settings dialog up with objEdit once it is shown, then presses OK or Cancel.
    Private Sub RunSettings(ByVal objEdit As Action(Of dlgSetting), Optional ByVal blnOK As Boolean = True)
        ' The handler is registered before the menu click that opens the settings dialog, so
        ' objEdit runs while the dialog is shown.
        WhenShown(Of dlgSetting)(
            Sub(dlg)
                objEdit(dlg)
                DirectCast(Member(dlg, If(blnOK, "OK_Button", "Cancel_Button")), Button).PerformClick()
            End Sub)
        MenuItem("mnuSetting").PerformClick()
    End Sub

    <Test>
    Public Sub DrawsTheBarTheClockDigitsAndTheClockText()
        ' At the style's own zoom the client area is 160 by 48, and the caption is the style's
        ' monitor name.
        Assert.AreEqual(New Size(160, 48), m_frmMonitor.ClientSize)
        Assert.AreEqual("Sample", m_frmMonitor.Text)
        ' The wait lets at least one sample be taken and drawn. Sampling is then stopped, and the
        ' short pump lets any draw already queued finish, so m_bmpDraw is stable.
        Pump(2500)
        StopSampling()
        Pump(300)
        Dim bmpDraw As Bitmap = DirectCast(Member(m_frmMonitor, "m_bmpDraw"), Bitmap)
        Dim lstInfo As List(Of clsCounterInfoItem) = m_frmMonitor.StyleInfo.CounterInfo

        ' The CPU bar shows the sheet cell of its current frame.
        Using bmpCell As Bitmap = CellImage(m_frmMonitor.Resource, 0, CInt(CounterState(0, "intImgID")), lstInfo(0).ClipBaseRect.Size)
            Assert.IsTrue(SamePixels(bmpDraw, lstInfo(0).ClipBaseRect, bmpCell, Point.Empty))
        End Using

        ' The ones digit of the second shows the digit image of a second just sampled.
        Dim intDigit As Integer = CInt(CounterState(5, "intImgID"))
        ' The sample may have been taken up to two seconds before this check, so any of the last
        ' three seconds' ones digits is accepted.
        Assert.Contains(intDigit, New Integer() {Now.Second Mod 10, Now.AddSeconds(-1).Second Mod 10, Now.AddSeconds(-2).Second Mod 10})
        Using bmpCell As Bitmap = CellImage(m_frmMonitor.Resource, 5, intDigit, lstInfo(5).ClipBaseRect.Size)
            Assert.IsTrue(SamePixels(bmpDraw, lstInfo(5).ClipBaseRect, bmpCell, Point.Empty))
        End Using

        ' The hour text is the counter's base cell with "[V]:" drawn on it.
        Using bmpText As New Bitmap(160, 48)
            Using objGraph As Graphics = Graphics.FromImage(bmpText)
                ' The expected text image is built as the monitor builds it: the item's resource
                ' image at its rectangle's location, then DrawText with the current hour.
                m_frmMonitor.Resource.DrawBitmap(objGraph, 2, 0, lstInfo(2).ClipBaseRect.Location)
                m_frmMonitor.DrawText(objGraph, lstInfo(2), Now.Hour)
            End Using
            Assert.IsTrue(SamePixels(bmpDraw, lstInfo(2).ClipBaseRect, bmpText, lstInfo(2).ClipBaseRect.Location))
        End Using
    End Sub

    <Test>
    Public Sub BatteryItemIsSampledBesideTheCpu()
        ' The logger writes into the temp directory, so the test can check afterwards that no
        ' error file was created while sampling.
        clsLogWriter.Initialize(Path.Combine(m_strDir, "Log.txt"), Path.Combine(m_strDir, "Error.txt"), Path.Combine(m_strDir, "Debug.txt"), False, 1024000L)
        m_frmMonitor.StyleInfo.CounterInfo(2).Type = clsCounterInfoItem.CounterType.TEXT_BATTERY_NOW
        ' SetupMonitor is called again so the changed type takes effect.
        Invoke(m_frmMonitor, "SetupMonitor")
        Pump(1500)

        Assert.GreaterOrEqual(CDbl(CounterState(1, "dblCurrentValue")), 0.0)
        Dim dblBattery As Double = CDbl(CounterState(2, "dblCurrentValue"))
        ' The battery value is checked as a percentage from 0 to 100, not as a fraction of 1.
        Assert.IsTrue(dblBattery >= 0 AndAlso dblBattery <= 100, "battery {0}", dblBattery)
        Assert.IsFalse(File.Exists(Path.Combine(m_strDir, "Error.txt")))
    End Sub

    <Test>
    Public Sub EachItemIsSampledFromItsOwnCounter()
        Dim lstInfo As List(Of clsCounterInfoItem) = m_frmMonitor.StyleInfo.CounterInfo
        ' Item 0 becomes a user counter with an empty path. Item 2 shows the year as text, item 3
        ' shows the disk value as text, and item 4 becomes a disk average gauge.
        lstInfo(0).Type = clsCounterInfoItem.CounterType.USER_NOW
        lstInfo(0).UserCounter = ""
        lstInfo(2).Type = clsCounterInfoItem.CounterType.TEXT_DATE_YYYY
        lstInfo(3).Type = clsCounterInfoItem.CounterType.TEXT_DISK_NOW
        lstInfo(4).Type = clsCounterInfoItem.CounterType.DISK_AVE
        Invoke(m_frmMonitor, "SetupMonitor")
        Pump(1500)
        StopSampling()
        Pump(300)

        ' A user counter with no path does not stop the items after it.
        Assert.GreaterOrEqual(CDbl(CounterState(1, "dblCurrentValue")), 0.0)
        Dim dblDisk As Double = CDbl(CounterState(3, "dblCurrentValue"))
        Assert.IsTrue(dblDisk >= 0 AndAlso dblDisk <= 100, "disk {0}", dblDisk)
        ' The disk average gauge shows the mean of its last 60 samples.
        Dim dblHistory() As Double = DirectCast(CounterState(4, "dblCounterValue"), Double())
        ' The expected value is the history sum divided by 60 plus 0.9, within 1e-6. If all 60
        ' samples were 10, that is 600 / 60 + 0.9 = 10.9.
        Assert.AreEqual(dblHistory.Sum() / 60 + 0.9, CDbl(CounterState(4, "dblCurrentValue")), 0.000001)
    End Sub

    <Test>
    Public Sub TextItemsPadSuppressAndNameTheirValues()
        ' Each row holds the type, ZeroSuppress, the item text, the value and the string expected.
        ' "[V]" in the text is replaced by the value: 5 gives "05s" with ZeroSuppress and " 5"
        ' without it. Memory values keep three significant digits: 54321 gives "54.3K", 9999 gives
        ' "9.99K" and 1500000000 gives "1.50G". A fixed item shows its text whatever the value.
        Dim objCases(,) As Object = {
            {clsCounterInfoItem.CounterType.TEXT_SECOND, True, "[V]s", 5L, "05s"},
            {clsCounterInfoItem.CounterType.TEXT_SECOND, False, "", 5L, " 5"},
            {clsCounterInfoItem.CounterType.TEXT_CPU_NOW, True, "", 7L, "007"},
            {clsCounterInfoItem.CounterType.TEXT_DATE_YYYY, False, "", 12L, "  12"},
            {clsCounterInfoItem.CounterType.TEXT_AMPM, True, "", 12L, "PM"},
            {clsCounterInfoItem.CounterType.TEXT_WEEK, True, "", 6L, "土"},
            {clsCounterInfoItem.CounterType.TEXT_MEM_VALUE, False, "[V]B", 54321L, "54.3KB"},
            {clsCounterInfoItem.CounterType.TEXT_MEM_VALUE, False, "", 9999L, "9.99K"},
            {clsCounterInfoItem.CounterType.TEXT_MEM_MAX, False, "", 50000000L, "50.0M"},
            {clsCounterInfoItem.CounterType.TEXT_MEM_MAX, False, "", 1500000000L, "1.50G"},
            {clsCounterInfoItem.CounterType.TEXT_FIXED, True, "CPU", 1L, "CPU"}}
        For i As Integer = 0 To objCases.GetLength(0) - 1
            Dim objItem As New clsCounterInfoItem With {.Type = objCases(i, 0), .ZeroSuppress = objCases(i, 1), .Text = objCases(i, 2),
                                                        .ClipBaseRect = New Rectangle(0, 0, 60, 16), .FontColor = Color.Black}
            Using bmpActual As New Bitmap(60, 16), bmpExpected As New Bitmap(60, 16)
                Using objGraph As Graphics = Graphics.FromImage(bmpActual)
                    ' The actual image comes from DrawText, and the expected one comes from
                    ' DrawString of the row's string with the item's font, in black, in the same
                    ' rectangle. They must match pixel for pixel.
                    m_frmMonitor.DrawText(objGraph, objItem, objCases(i, 3))
                End Using
                Using objGraph As Graphics = Graphics.FromImage(bmpExpected)
                    objGraph.DrawString(objCases(i, 4), objItem.TextFont, Brushes.Black, objItem.ClipBaseRect)
                End Using
                Assert.IsTrue(SamePixels(bmpActual, objItem.ClipBaseRect, bmpExpected, Point.Empty), "case {0}", i)
            End Using
        Next
    End Sub

    <Test>
    Public Sub DraggingMovesTheWindowAndReportsTheChange()
        ' Pressing at 5,40 and moving to 35,60 is an offset of 30,20, so the window moves from
        ' 100,100 to 130,120. The whole drag raises one change event.
        MouseEvent("OnMouseDown", MouseButtons.Left, 5, 40)
        MouseEvent("OnMouseMove", MouseButtons.Left, 35, 60)
        MouseEvent("OnMouseUp", MouseButtons.Left, 35, 60)

        Assert.AreEqual(New Point(130, 120), m_frmMonitor.Location)
        Assert.AreEqual(1, m_intChanges)
    End Sub

    <Test>
    Public Sub HoverShowsTheCounterNameUntilThePointerLeaves()
        ' The point 20,12 falls inside the first item, named "CPU", so the tooltip label shows
        ' that name. At 5,40 the pointer has left that item and the label hides.
        MouseEvent("OnMouseMove", MouseButtons.None, 20, 12)
        Assert.IsTrue(ToolTip().Visible)
        Assert.AreEqual("CPU", ToolTip().Text)

        MouseEvent("OnMouseMove", MouseButtons.None, 5, 40)
        Assert.IsFalse(ToolTip().Visible)
    End Sub

    <Test>
    Public Sub WheelDrivesTheGaugeToFullOrEmpty()
        ' Sampling is stopped first, so no timer tick overwrites the values the wheel sets. A
        ' delta of -120 over item 0 sets it to 100, and +120 sets it to 0.
        StopSampling()
        MouseEvent("OnMouseWheel", MouseButtons.None, 20, 12, -120)
        Assert.AreEqual(100.0, CDbl(CounterState(0, "dblCurrentValue")))

        MouseEvent("OnMouseWheel", MouseButtons.None, 20, 12, 120)
        Assert.AreEqual(0.0, CDbl(CounterState(0, "dblCurrentValue")))
    End Sub

    <Test>
    Public Sub TopMostItemTogglesAndReportsTheChange()
        ' The first click sets TopMost and checks the menu item. The change event fires after
        ' TopMost is already True, as m_blnTopMostAtChange shows. A second click clears TopMost
        ' again.
        MenuItem("mnuTopMost").PerformClick()
        Assert.IsTrue(m_frmMonitor.TopMost)
        Assert.IsTrue(MenuItem("mnuTopMost").Checked)
        Assert.AreEqual(1, m_intChanges)
        Assert.IsTrue(m_blnTopMostAtChange)

        MenuItem("mnuTopMost").PerformClick()
        Assert.IsFalse(m_frmMonitor.TopMost)
    End Sub

    <Test>
    Public Sub VersionItemShowsTheAssemblysVersionAndCopyright()
        Dim strShown As String = Nothing
        WhenShown(Of VersionInfo)(
            Sub(dlg)
                ' Records the caption and both labels, then closes the dialog so the menu click
                ' that opened it can return.
                strShown = dlg.Text & "|" & DirectCast(Member(dlg, "lblInfo"), Label).Text & "|" & DirectCast(Member(dlg, "lblCopyright"), Label).Text
                dlg.Close()
            End Sub)
        MenuItem("mnuVersion").PerformClick()

        Dim objInfo As New ApplicationServices.AssemblyInfo(GetType(frmMonitor).Assembly)
        Assert.AreEqual("App のバージョン情報|Version: " & objInfo.Version.ToString() & "|" & objInfo.Copyright, strShown)
        StringAssert.StartsWith("Copy right(C)", objInfo.Copyright)
    End Sub

    <Test>
    Public Sub CloseItemEndsTheMonitor()
        ' Closing from the menu disposes the monitor form.
        MenuItem("mnuClose").PerformClick()
        Assert.IsTrue(m_frmMonitor.IsDisposed)
    End Sub

    <Test>
    Public Sub SettingsOKAppliesZoomAndClearAndKeepsThemInTheStyleFile()
        Dim lstMessages As New List(Of String)
        RunSettings(
            Sub(dlg)
                ' Turning DrawClear on raises exactly one message box, which is answered and
                ' recorded.
                AnswerMessageBox(lstMessages)
                DirectCast(Member(dlg, "chkDrawClear"), CheckBox).Checked = True
                DirectCast(Member(dlg, "updZoom"), NumericUpDown).Value = 200
            End Sub)

        ' Zoom 200 doubles the 160 by 48 client area to 320 by 96.
        Assert.AreEqual(New Size(320, 96), m_frmMonitor.ClientSize)
        ' No tick has run since SetupMonitor: its first frame shows the image items at image 0.
        Dim lstInfo As List(Of clsCounterInfoItem) = m_frmMonitor.StyleInfo.CounterInfo
        ' Items 0, 4 and 5 are the image items checked here, each against resource cell 0.
        For Each intCounter As Integer In {0, 4, 5}
            Using bmpCell As Bitmap = CellImage(m_frmMonitor.Resource, intCounter, 0, lstInfo(intCounter).ClipBaseRect.Size)
                Assert.IsTrue(SamePixels(DirectCast(Member(m_frmMonitor, "m_bmpDraw"), Bitmap), lstInfo(intCounter).ClipBaseRect, bmpCell, Point.Empty), "item {0}", intCounter)
            End Using
        Next
        ' OK applies DrawBeforeClear to the monitor, raises one change event, and saves the zoom,
        ' which a fresh clsFileManager reads back from the file as 2.0.
        Assert.IsTrue(m_frmMonitor.DrawBeforeClear)
        Assert.AreEqual(1, m_intChanges)
        Assert.AreEqual(New String() {"このチェックをＯＮにすると表示がちらつく場合があります。"}, lstMessages.ToArray())
        Dim objFileMgr As New clsFileManager
        objFileMgr.ReadStyleFile(m_strStyleFile)
        Assert.AreEqual(2.0F, objFileMgr.StyleInfo.Zoom)
    End Sub

    <Test>
    Public Sub SettingsCancelChangesNothing()
        ' The file's write time is taken before the dialog opens. An unchanged write time after
        ' Cancel shows the style file was not saved.
        Dim dtWritten As DateTime = File.GetLastWriteTimeUtc(m_strStyleFile)
        RunSettings(Sub(dlg) DirectCast(Member(dlg, "updZoom"), NumericUpDown).Value = 300, False)

        Assert.AreEqual(New Size(160, 48), m_frmMonitor.ClientSize)
        Assert.AreEqual(0, m_intChanges)
        Assert.AreEqual(dtWritten, File.GetLastWriteTimeUtc(m_strStyleFile))
    End Sub

    <Test>
    Public Sub EditWithNoCounterSelectedWarns()
        Dim lstMessages As New List(Of String)
        RunSettings(
            Sub(dlg)
                AnswerMessageBox(lstMessages)
                DirectCast(Member(dlg, "btnEdit"), Button).PerformClick()
            End Sub)

        ' Pressing Edit with no row selected in lstCounter shows one warning.
        Assert.AreEqual(New String() {"[JSL_W013003]" & vbCrLf & "編集するカウンタが選択されていません。"}, lstMessages.ToArray())
    End Sub

    <Test>
    Public Sub EditedCounterShowsItsNewNameAndIsSaved()
        RunSettings(
            Sub(dlg)
                ' The first row is selected so Edit opens the counter dialog on item 0. The nested
                ' handler renames it "Processor" and sets CPU_AVE before OK.
                DirectCast(Member(dlg, "lstCounter"), ListView).Items(0).Selected = True
                WhenShown(Of dlgCounter)(
                    Sub(dlgEdit)
                        DirectCast(Member(dlgEdit, "txtCounterName"), TextBox).Text = "Processor"
                        DirectCast(Member(dlgEdit, "cboCounterType"), ComboBox).SelectedValue = CInt(clsCounterInfoItem.CounterType.CPU_AVE)
                        DirectCast(Member(dlgEdit, "OK_Button"), Button).PerformClick()
                    End Sub)
                DirectCast(Member(dlg, "btnEdit"), Button).PerformClick()
            End Sub)

        ' Hovering over item 0 shows the new name, so the edit reached the running monitor. It was
        ' also saved, because a fresh read of the style file returns the same name and type.
        MouseEvent("OnMouseMove", MouseButtons.None, 20, 12)
        Assert.AreEqual("Processor", ToolTip().Text)
        Dim objFileMgr As New clsFileManager
        objFileMgr.ReadStyleFile(m_strStyleFile)
        Assert.AreEqual("Processor", objFileMgr.StyleInfo.CounterInfo(0).CounterName)
        Assert.AreEqual(clsCounterInfoItem.CounterType.CPU_AVE, objFileMgr.StyleInfo.CounterInfo(0).Type)
    End Sub

    <Test>
    Public Sub UserCounterPickedInTheBrowserDrivesItsGauge()
        RunSettings(
            Sub(dlg)
                DirectCast(Member(dlg, "lstCounter"), ListView).Items(0).Selected = True
                WhenShown(Of dlgCounter)(
                    Sub(dlgEdit)
                        ' Switching the category to user type makes the browser button usable. The
                        ' browser is given the path through CounterQuery and SetQuery, then OK
                        ' hands it back to the counter dialog.
                        DirectCast(Member(dlgEdit, "cboCategoryType"), ComboBox).SelectedValue = CInt(clsCounterInfoItem.CounterCategoryType.USER_TYPE)
                        WhenShown(Of GarvoZo.frmPdhCounter)(
                            Sub(frmBrowse)
                                frmBrowse.CounterQuery = "\Processor(_Total)\% Processor Time"
                                frmBrowse.SetQuery()
                                DirectCast(Member(frmBrowse, "OK_Button"), Button).PerformClick()
                            End Sub)
                        DirectCast(Member(dlgEdit, "btnRefalence"), Button).PerformClick()
                        DirectCast(Member(dlgEdit, "OK_Button"), Button).PerformClick()
                    End Sub)
                DirectCast(Member(dlg, "btnEdit"), Button).PerformClick()
            End Sub)
        ' The pause lets the monitor sample the new user counter. Its PerformanceCounter must have
        ' been built from the path's category, instance and counter name, with a value from 0 to
        ' 100.
        Pump(1500)

        Assert.AreEqual(clsCounterInfoItem.CounterType.USER_NOW, m_frmMonitor.StyleInfo.CounterInfo(0).Type)
        Dim objCounter As PerformanceCounter = DirectCast(CounterState(0, "objPdhCouner"), PerformanceCounter)
        Assert.AreEqual("Processor|_Total|% Processor Time", objCounter.CategoryName & "|" & objCounter.InstanceName & "|" & objCounter.CounterName)
        Assert.That(CDbl(CounterState(0, "dblCurrentValue")), NUnit.Framework.Is.InRange(0.0, 100.0))
    End Sub

    <Test>
    Public Sub AnotherStyleReadInTheSettingsBecomesTheMonitors()
        Dim strOther As String = Path.Combine(m_strDir, "Other.jss")
        ' A copy is edited, so the monitor's live style keeps its name and zoom until the other
        ' file is read in.
        Dim objStyle As clsStyleInfo = m_frmMonitor.StyleInfo.Copy()
        objStyle.MonitorName = "Other"
        objStyle.Zoom = 0.5F
        ' Other.jss is saved with the current resource, the name "Other" and zoom 0.5.
        Call New clsFileManager().SaveStyleFile(strOther, objStyle, m_frmMonitor.Resource)

        RunSettings(
            Sub(dlg)
                ' The file dialog is set up to answer with Other.jss, so btnReadStyle reads that
                ' style.
                AnswerOpenFile(DirectCast(Member(dlg, "dlgOpen"), FileDialog), strOther)
                DirectCast(Member(dlg, "btnReadStyle"), Button).PerformClick()
            End Sub)

        Assert.AreEqual("Other", m_frmMonitor.Text)
        ' Zoom 0.5 halves 160 by 48 to 80 by 24. StyleFileName now points at the other file, and
        ' one change event is raised.
        Assert.AreEqual(New Size(80, 24), m_frmMonitor.ClientSize)
        Assert.AreEqual(strOther, m_frmMonitor.StyleFileName)
        Assert.AreEqual(1, m_intChanges)
    End Sub

End Class
