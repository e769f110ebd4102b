' clsLogWriter: log, error and debug files, exception chains and rotation by size.
Public Class LogWriterTests

    ''' <summary>
    ''' A fresh directory for each test, so log files from one test never show up in another.
    ''' </summary>
    Private m_strDir As String

    <SetUp>
    Public Sub MakeDir()
        m_strDir = NewTempDir()
    End Sub

    <TearDown>
    Public Sub StopLogging()
        ' clsLogWriter is used through shared members, so its settings outlive a test. Empty paths
        ' stop later tests from writing into this test's directory.
        clsLogWriter.Initialize("", "", "", False, 1024000L)
    End Sub

    Private Function LogFile(ByVal strName As String) As String
        Return Path.Combine(m_strDir, strName)
    End Function

    <Test>
    Public Sub ExceptionLogWritesTheInnermostExceptionFirst()
        ' The 1024000-byte limit is far above what these tests write, so no rotation takes place
        ' here.
        clsLogWriter.Initialize(LogFile("Log.txt"), LogFile("Error.txt"), LogFile("Debug.txt"), False, 1024000L)

        clsLogWriter.WriteExceptionLog(New ApplicationException("outer", New IOException("inner")))

        ' The error file holds one line per exception in the chain, innermost first, and each line
        ' ends with a comma and the message. The application log is not created.
        Dim strLines() As String = File.ReadAllLines(LogFile("Error.txt"))
        Assert.AreEqual(2, strLines.Length)
        StringAssert.EndsWith(",inner", strLines(0))
        StringAssert.EndsWith(",outer", strLines(1))
        Assert.IsFalse(File.Exists(LogFile("Log.txt")))
    End Sub

    <Test>
    Public Sub DebugLogIsWrittenOnlyWithItsFlag()
        clsLogWriter.Initialize(LogFile("Log.txt"), LogFile("Error.txt"), LogFile("Debug.txt"), False, 1024000L)
        ' With the debug flag False, nothing is written and Debug.txt does not exist. After
        ' re-initialising with True, the same call writes a line.
        clsLogWriter.WriteDebugLog("hidden")
        Assert.IsFalse(File.Exists(LogFile("Debug.txt")))

        clsLogWriter.Initialize(LogFile("Log.txt"), LogFile("Error.txt"), LogFile("Debug.txt"), True, 1024000L)
        clsLogWriter.WriteDebugLog("shown")
        StringAssert.EndsWith(",shown", File.ReadAllLines(LogFile("Debug.txt"))(0))
    End Sub

    <Test>
    Public Sub FullLogMovesToOldFile()
        ' With a 30-byte limit, the first entry alone exceeds it. The second write therefore moves
        ' Log.txt to Log.txt.old and starts a new Log.txt.
        clsLogWriter.Initialize(LogFile("Log.txt"), LogFile("Error.txt"), LogFile("Debug.txt"), False, 30L)

        clsLogWriter.WriteApplicationLog("module", "first", "source", "message one")
        clsLogWriter.WriteApplicationLog("module", "second", "source", "message two")

        ' An entry joins its fields as module.method, then the source and the message, separated
        ' by commas.
        StringAssert.Contains("module.first,source,message one", File.ReadAllText(LogFile("Log.txt.old")))
        Dim strLog As String = File.ReadAllText(LogFile("Log.txt"))
        StringAssert.Contains("module.second", strLog)
        StringAssert.DoesNotContain("module.first", strLog)
    End Sub

End Class
