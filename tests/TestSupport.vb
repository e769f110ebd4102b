Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

' Forms are made and driven on the test's own thread; a WinForms timer answers modal dialogs.
<Assembly: NonParallelizable>

Friend Module TestSupport

    Private Const ANY_MEMBER As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function TestFile(ByVal strName As String) As String
        Return Path.Combine(TestContext.CurrentContext.TestDirectory, strName)
    End Function

    Public Function NewTempDir() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "jsm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ' A private field, or a Friend control of a designer part, of a form or class of the program.
    Public Function Member(ByVal obj As Object, ByVal strName As String) As Object
        Dim objType As Type = obj.GetType()
        Do While objType IsNot Nothing
            Dim objField As FieldInfo = objType.GetField(strName, ANY_MEMBER Or BindingFlags.DeclaredOnly)
            If objField IsNot Nothing Then Return objField.GetValue(obj)
            Dim objProp As PropertyInfo = objType.GetProperty(strName, ANY_MEMBER Or BindingFlags.DeclaredOnly)
            If objProp IsNot Nothing Then Return objProp.GetValue(obj, Nothing)
            objType = objType.BaseType
        Loop
        Throw New MissingMemberException(strName)
    End Function

    Public Function Invoke(ByVal obj As Object, ByVal strName As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(strName, ANY_MEMBER).Invoke(obj, args)
    End Function

    ' Lets the form's timers and events run for a while.
    Public Sub Pump(ByVal intMilliseconds As Integer)
        Dim dtEnd As DateTime = Now.AddMilliseconds(intMilliseconds)
        Do While Now < dtEnd
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ' Runs objAction on the first shown form that objMatch accepts, from inside the modal loop of
    ' the dialog that the caller is about to open.
    Public Sub WhenShown(ByVal objMatch As Func(Of Form, Boolean), ByVal objAction As Action(Of Form))
        Dim tmrWait As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmrWait.Tick,
            Sub()
                For Each frmOpen As Form In Application.OpenForms
                    If frmOpen.Visible AndAlso objMatch(frmOpen) Then
                        tmrWait.Stop()
                        tmrWait.Dispose()
                        objAction(frmOpen)
                        Exit For
                    End If
                Next
            End Sub
        tmrWait.Start()
    End Sub

    Public Sub WhenShown(Of T As Form)(ByVal objAction As Action(Of T))
        WhenShown(Function(frmOpen) TypeOf frmOpen Is T, Sub(frmOpen) objAction(DirectCast(frmOpen, T)))
    End Sub

    ' Answers the next message box and adds its text to lstText.
    Public Sub AnswerMessageBox(ByVal lstText As List(Of String), Optional ByVal intAnswer As DialogResult = DialogResult.OK)
        WhenShown(Function(frmOpen) frmOpen.GetType().Name = "MessageBoxForm",
                  Sub(frmOpen)
                      lstText.Add(CStr(Member(frmOpen, "msgbox_text")))
                      frmOpen.DialogResult = intAnswer
                  End Sub)
    End Sub

    ' Picks strFile in the open-file dialog once it is shown.
    Public Sub AnswerOpenFile(ByVal objDialog As FileDialog, ByVal strFile As String)
        WhenShown(Function(frmOpen) frmOpen.GetType().Name = "DialogForm",
                  Sub(frmOpen)
                      DirectCast(Member(objDialog, "fileNameComboBox"), ComboBox).Text = strFile
                      DirectCast(Member(objDialog, "openSaveButton"), Button).PerformClick()
                  End Sub)
    End Sub

    Public Function RunTool(ByVal strFile As String, ByVal strArgs As String) As String
        Dim objInfo As New ProcessStartInfo(strFile, strArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using objProc As Process = Process.Start(objInfo)
            Dim strOut As String = objProc.StandardOutput.ReadToEnd()
            objProc.WaitForExit()
            Return strOut.Trim()
        End Using
    End Function

    ' Waits until the condition holds or the time runs out.
    Public Function WaitFor(ByVal objCondition As Func(Of Boolean), ByVal intMilliseconds As Integer) As Boolean
        Dim dtEnd As DateTime = Now.AddMilliseconds(intMilliseconds)
        Do Until objCondition()
            If Now > dtEnd Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ' Writes the "JSS" header and the style's XML block as SaveStyleFile does, keeping the style's version.
    Public Sub WriteStyleHead(ByVal objFile As Stream, ByVal objStyle As clsStyleInfo)
        Dim objXml As New MemoryStream
        Call New Xml.Serialization.XmlSerializer(GetType(clsStyleInfo)).Serialize(objXml, objStyle)
        objFile.Write(Text.Encoding.ASCII.GetBytes("JSS"), 0, 3)
        objFile.Write(BitConverter.GetBytes(CInt(objXml.Length)), 0, 4)
        objXml.WriteTo(objFile)
    End Sub

    ' True when the two bitmaps hold the same pixels in the given areas.
    Public Function SamePixels(ByVal bmpA As Bitmap, ByVal rctA As Rectangle, ByVal bmpB As Bitmap, ByVal ptB As Point) As Boolean
        For y As Integer = 0 To rctA.Height - 1
            For x As Integer = 0 To rctA.Width - 1
                If bmpA.GetPixel(rctA.X + x, rctA.Y + y).ToArgb() <> bmpB.GetPixel(ptB.X + x, ptB.Y + y).ToArgb() Then Return False
            Next
        Next
        Return True
    End Function

    ' The image of one sheet cell of a counter, as the resource draws it.
    Public Function CellImage(ByVal objResource As clsMonitorResource, ByVal intCounter As Integer, ByVal intImage As Integer, ByVal szCell As Size) As Bitmap
        Dim bmpCell As New Bitmap(szCell.Width, szCell.Height)
        Using objGraph As Graphics = Graphics.FromImage(bmpCell)
            objResource.DrawBitmap(objGraph, intCounter, intImage, Point.Empty)
        End Using
        Return bmpCell
    End Function

End Module
