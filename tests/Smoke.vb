Public Class Smoke
    <Test>
    Public Sub ReadsShippedStyle()
        Dim objFileMgr As New clsFileManager
        objFileMgr.ReadStyleFile(Path.Combine(TestContext.CurrentContext.TestDirectory, "Sample.jss"))
        Assert.AreEqual(6, objFileMgr.StyleInfo.CounterInfo.Count)
    End Sub
End Class
