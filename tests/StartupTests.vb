Imports System.Diagnostics
Imports System.Xml.Serialization

' The program as its users start it: `mono App.exe` in a folder with a style, driven with xdotool.
Public Class StartupTests

    ''' <summary>
    ''' Per-test folder that receives the copied App.exe and its config. It is also the program's
    ''' working directory, so Setting.xml, Error.txt and the style files the tests place or check
    ''' all live here.
    ''' </summary>
    Private m_strDir As String
    ''' <summary>
    ''' Stays Nothing when a test fails before StartApp, which EndApp checks before touching it.
    ''' </summary>
    Private m_objApp As Process

    <SetUp>
    Public Sub MakeAppDir()
        m_strDir = NewTempDir()
        For Each strFile As String In {"App.exe", "App.exe.config"}
            File.Copy(TestFile(strFile), Path.Combine(m_strDir, strFile))
        Next
    End Sub

    <TearDown>
    Public Sub EndApp()
        ' Only a program still running is killed, so a test that failed mid-way leaves no window
        ' that the next test's title search could find.
        If m_objApp IsNot Nothing AndAlso Not m_objApp.HasExited Then m_objApp.Kill()
    End Sub

    Private Sub StartApp()
        ' With shell execution off, mono is started directly, with m_strDir as its working
        ' directory. That is where the relative name App.exe is found.
        m_objApp = Process.Start(New ProcessStartInfo("mono", "App.exe") With {.WorkingDirectory = m_strDir, .UseShellExecute = False})
    End Sub

    ' The id of the shown window with this exact title, once it appears.
    Private Function WindowNamed(ByVal strTitle As String) As String
        Dim strWindow As String = ""
        Assert.IsTrue(WaitFor(Function()
                                  ' The title is anchored with ^ and $ because --name takes a
                                  ' regular expression, so "Sample" does not also match a longer
                                  ' title that contains it.
                                  strWindow = RunTool("xdotool", "search --onlyvisible --name ""^" & strTitle & "$""")
                                  ' RunTool trims the output, so no match gives an empty string
                                  ' and WaitFor polls again after 100 ms, for up to 20 s.
                                  Return strWindow <> ""
                              End Function, 20000), "no window " & strTitle)
        ' Several matching windows are printed one id per line; the first is used.
        Return strWindow.Split(ControlChars.Lf)(0)
    End Function

    ' The start's message boxes carry its MODULE_NM.
    Private Function MessageTitle() As String
        ' The title is read from the startup form's own shared field by reflection, so the test
        ' follows whatever title the program uses.
        Return CStr(GetType(BrameLia.frmStartup).GetField("MODULE_NM", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
    End Function

    ' Gives the keyboard to the window with this title, then sends it the keys.
    Private Sub KeysTo(ByVal strTitle As String, ByVal strKeys As String)
        ' Focus comes first because the following key or type command names no window and goes to
        ' the focused one.
        RunTool("xdotool", "windowfocus " & WindowNamed(strTitle))
        RunTool("xdotool", strKeys)
    End Sub

    ' A click made while a just-shown window settles can be lost, so the menu is tried again.
    Private Sub CloseFromMenu(ByVal strWindow As String)
        For intTry As Integer = 1 To 3
            ' Button 3 opens the window's context menu at 5,40 inside it. After the pause, Up and
            ' Return pick the item that is expected to end the program.
            RunTool("xdotool", "mousemove --window " & strWindow & " 5 40 click 3")
            Threading.Thread.Sleep(700)
            RunTool("xdotool", "key Up Return")
            ' A try counts as done only when the process exits within 5 s. Three tries take about
            ' 3 × (0.7 + 5) = 17 s at most, plus the tools' own time.
            If m_objApp.WaitForExit(5000) Then Return
        Next
        Assert.Fail("the program did not end")
    End Sub

    Private Function ReadSettings() As BrameLia.clsSetting
        ' FileMode.Open throws if the program never wrote Setting.xml into its folder.
        Using objFile As New FileStream(Path.Combine(m_strDir, "Setting.xml"), FileMode.Open)
            Return DirectCast(New XmlSerializer(GetType(BrameLia.clsSetting)).Deserialize(objFile), BrameLia.clsSetting)
        End Using
    End Function

    <Test>
    Public Sub StartsOnTheFirstStyleAtTheSavedPlaceAndSavesOnClose()
        ' B.jss is copied before A.jss, so the expected A.jss cannot be the first file merely by
        ' creation order.
        File.Copy(TestFile("Sample.jss"), Path.Combine(m_strDir, "B.jss"))
        File.Copy(TestFile("Sample.jss"), Path.Combine(m_strDir, "A.jss"))
        ' The saved style path names a file that is never created, forcing the program to pick a
        ' style itself. The position and TopMost are expected back unchanged after closing.
        Dim objSettings As New BrameLia.clsSetting With {.StyleFileName = Path.Combine(m_strDir, "gone.jss"),
                                                         .WindowsPos = New Point(120, 90), .TopMost = True}
        Using objFile As New FileStream(Path.Combine(m_strDir, "Setting.xml"), FileMode.Create)
            Call New XmlSerializer(GetType(BrameLia.clsSetting)).Serialize(objFile, objSettings)
        End Using

        StartApp()
        Dim strWindow As String = WindowNamed("Sample")

        ' Settings are read while the program still runs, so the new style path must already be
        ' saved by the time its window shows.
        Assert.AreEqual(Path.Combine(m_strDir, "A.jss"), ReadSettings().StyleFileName)
        StringAssert.Contains("Position: 120,90", RunTool("xdotool", "getwindowgeometry " & strWindow))
        StringAssert.Contains("Geometry: 160x48", RunTool("xdotool", "getwindowgeometry " & strWindow))
        CloseFromMenu(strWindow)
        ' Read again after the exit, so these asserts check what the program wrote on closing.
        objSettings = ReadSettings()
        Assert.AreEqual(New Point(120, 90), objSettings.WindowsPos)
        Assert.IsTrue(objSettings.TopMost)
        Assert.AreEqual(Path.Combine(m_strDir, "A.jss"), objSettings.StyleFileName)
    End Sub

    <Test>
    Public Sub UnreadableSettingsAndStyleGiveDefaultsAndAskForAStyle()
        ' "<Settings" is unterminated XML and Broken.jss holds plain text, so neither the settings
        ' nor the only style in the folder can be loaded.
        File.WriteAllText(Path.Combine(m_strDir, "Setting.xml"), "<Settings")
        File.WriteAllText(Path.Combine(m_strDir, "Broken.jss"), "not a style")
        ' The good style sits in another folder, so only the path typed into the Open dialog leads
        ' to it.
        Dim strGood As String = Path.Combine(NewTempDir(), "Good.jss")
        File.Copy(TestFile("Sample.jss"), strGood)

        StartApp()
        ' The message box must be answered before the Open dialog appears.
        KeysTo(MessageTitle(), "key Return")
        KeysTo("Open", "type --delay 20 " & strGood)
        ' Sent without refocusing, since the Open dialog still has the keyboard after typing.
        RunTool("xdotool", "key Return")

        CloseFromMenu(WindowNamed("Sample"))
        Assert.AreEqual(strGood, ReadSettings().StyleFileName)
        StringAssert.Contains("[JSM_E001L02]", File.ReadAllText(Path.Combine(m_strDir, "Error.txt")))
    End Sub

    <Test>
    Public Sub UnsupportedVersionWarnsAndCancelEndsTheProgram()
        ' A 1.0.0 style has no resource section, and the version check refuses it.
        Using objFile As New FileStream(Path.Combine(m_strDir, "Old.jss"), FileMode.Create)
            ' Only the header and XML block are written; no image data follows.
            WriteStyleHead(objFile, New clsStyleInfo With {.Version = "1.0.0"})
        End Using

        StartApp()
        KeysTo(MessageTitle(), "key Return")
        ' Escape cancels the Open dialog, and with no style chosen the program is expected to end
        ' by itself.
        KeysTo("Open", "key Escape")

        Assert.IsTrue(m_objApp.WaitForExit(10000), "the program did not end")
    End Sub

End Class
