Imports System.Xml.Serialization

' The style-file API: clsFileManager, clsMonitorResource and clsCounterResource.
Public Class StyleFileTests

    ''' <summary>
    ''' Passed as the style's transparent colour and as the background for clip checks, so pixels
    ''' outside a clip must read back as exactly this value.
    ''' </summary>
    Private Shared ReadOnly BACK_COLOR As Color = Color.FromArgb(255, 0, 255)
    Private m_strDir As String

    <SetUp>
    Public Sub MakeDir()
        m_strDir = NewTempDir()
    End Sub

    ' Image groups on disk: group 0 holds the 40x20 base, group 1 ten 8x8 images of ten colours.
    Private Function MakeGroups() As List(Of clsImageGropuItem)
        ' List order matters: counters find their images by index through ImageGroupId, and both
        ' counters use index 1.
        Dim lstGroups As New List(Of clsImageGropuItem) From {New clsImageGropuItem("Base"), New clsImageGropuItem("Cells")}
        lstGroups(0).ImageList.Add(SaveImage("base", New Size(40, 20), Color.Navy))
        For i As Integer = 0 To 9
            ' Each cell gets its own colour, so drawing the wrong cell shows up as a wrong pixel.
            lstGroups(1).ImageList.Add(SaveImage("cell" & i, New Size(8, 8), CellColor(i)))
        Next
        Return lstGroups
    End Function

    Private Shared Function CellColor(ByVal i As Integer) As Color
        ' 20 × i stays within 0..180 for i from 0 to 9, so every component is valid; for example i
        ' = 9 gives (180, 75, 100).
        Return Color.FromArgb(20 * i, 255 - 20 * i, 100)
    End Function

    Private Function SaveImage(ByVal strName As String, ByVal szImage As Size, ByVal clrFill As Color) As clsImageListItem
        Dim strPath As String = Path.Combine(m_strDir, strName & ".png")
        Using bmpImage As New Bitmap(szImage.Width, szImage.Height)
            Using objGraph As Graphics = Graphics.FromImage(bmpImage)
                objGraph.Clear(clrFill)
            End Using
            bmpImage.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        ' Only the name and path are kept; the pixels are read back later from the PNG at
        ' FilePath.
        Return New clsImageListItem With {.ImageName = strName, .FilePath = strPath}
    End Function

    ' A square counter at (2,2) and a triangle-clipped counter at (20,2), both on group 1.
    Private Function MakeStyle() As clsStyleInfo
        ' ImageSize matches the 40x20 base image of group 0.
        Dim objStyle As New clsStyleInfo With {.MonitorName = "Test", .ImageSize = New Size(40, 20), .TransmitColor = BACK_COLOR}
        objStyle.CounterInfo.Add(New clsCounterInfoItem With {.CounterName = "Square", .ClipBaseRect = New Rectangle(2, 2, 8, 8),
                                 .ClipSourceRect = New Rectangle(0, 0, 8, 8), .ImageGroupId = 1, .ImageCount = 10})
        Dim objTriangle As New clsCounterInfoItem With {.CounterName = "Triangle", .ClipBaseRect = New Rectangle(20, 2, 8, 8),
                                 .ClipSourceRect = New Rectangle(0, 0, 8, 8), .ImageGroupId = 1, .ImageCount = 10,
                                 .Type = clsCounterInfoItem.CounterType.CPU_AVE, .UserCounter = "\Processor(_Total)\% Processor Time"}
        ' These points are in base coordinates and cut the 8x8 rectangle at (20,2) along its
        ' diagonal. Local (1,1) has x + y = 2 ≤ 8, so it is inside; local (6,6) has 12 > 8, so it
        ' is outside, which the polygon test relies on.
        objTriangle.ClipBasePoints = New List(Of Point) From {New Point(20, 2), New Point(28, 2), New Point(20, 10)}
        objStyle.CounterInfo.Add(objTriangle)
        Return objStyle
    End Function

    Private Shared Function StyleXml(ByVal objStyle As clsStyleInfo) As String
        Dim objWriter As New StringWriter
        Dim strVersion As String = objStyle.Version
        ' Version is blanked so the XML comparison ignores it, since the read-back style carries
        ' the file's version. It is restored so the caller's object is left as it was.
        objStyle.Version = ""
        Call New XmlSerializer(GetType(clsStyleInfo)).Serialize(objWriter, objStyle)
        objStyle.Version = strVersion
        Return objWriter.ToString()
    End Function

    Private Shared Sub AssertSameCells(ByVal objExpected As clsMonitorResource, ByVal objActual As clsMonitorResource, ByVal objStyle As clsStyleInfo)
        For intCounter As Integer = 0 To objStyle.CounterInfo.Count - 1
            Dim szCell As Size = objStyle.CounterInfo(intCounter).ClipBaseRect.Size
            ' Starting at -1 also compares what DrawBitmap draws for index -1, besides the
            ' ImageCount sheet cells 0..9.
            For intImage As Integer = -1 To objStyle.CounterInfo(intCounter).ImageCount - 1
                ' Both sides are drawn through CellImage, so the test compares what the resources
                ' draw, not their internal sheet layout.
                Using bmpExpected As Bitmap = CellImage(objExpected, intCounter, intImage, szCell), bmpActual As Bitmap = CellImage(objActual, intCounter, intImage, szCell)
                    Assert.IsTrue(SamePixels(bmpExpected, New Rectangle(Point.Empty, szCell), bmpActual, Point.Empty), "counter {0} image {1}", intCounter, intImage)
                End Using
            Next
        Next
    End Sub

    <Test>
    Public Sub SavedStyleReadsBackWithSameInformationAndPixels()
        Dim objStyle As clsStyleInfo = MakeStyle()
        ' The tray icon's bytes hold runs of more than 26 equal bytes, which the XML block packs.
        objStyle.TaskTrayIcon = SystemIcons.Application
        Dim objResource As New clsMonitorResource(objStyle, MakeGroups())
        Dim strFile As String = Path.Combine(m_strDir, "test.jss")

        Dim objFileMgr As New clsFileManager
        ' ReadStyleFile on the same manager replaces its StyleInfo and Resource with what the file
        ' holds.
        objFileMgr.SaveStyleFile(strFile, objStyle, objResource)
        objFileMgr.ReadStyleFile(strFile)

        ' MakeStyle sets no version, yet the saved file reads back as 1.0.3.
        Assert.AreEqual("1.0.3", objFileMgr.StyleInfo.Version)
        Assert.AreEqual(StyleXml(objStyle), StyleXml(objFileMgr.StyleInfo))
        AssertSameCells(objResource, objFileMgr.Resource, objStyle)
        Using bmpBase As New Bitmap(40, 20)
            Using objGraph As Graphics = Graphics.FromImage(bmpBase)
                objFileMgr.Resource.DrawBaseBitmap(objGraph, New Rectangle(0, 0, 40, 20))
            End Using
            ' The bottom-right pixel (39,19) is navy only if the base is drawn at its full 40x20
            ' size.
            Assert.AreEqual(Color.Navy.ToArgb(), bmpBase.GetPixel(39, 19).ToArgb())
        End Using
    End Sub

    <Test>
    Public Sub Version101FileTakesCountAndSizesFromTheStyle()
        Dim objStyle As clsStyleInfo = MakeStyle()
        Dim objResource As New clsMonitorResource(objStyle, MakeGroups())
        Dim strFile As String = Path.Combine(m_strDir, "old.jss")

        ' The 1.0.1 layout: the header, the XML block, then for the base and for each counter's base
        ' and sheet an Int32 length and the PNG bytes, with no counter count and no sizes.
        objStyle.Version = "1.0.1"
        Using objFile As New FileStream(strFile, FileMode.Create)
            WriteStyleHead(objFile, objStyle)
            ' No public getter for these bitmaps is used, so the private fields are read by
            ' reflection to write the old layout byte for byte.
            WritePng(objFile, DirectCast(Member(objResource, "m_objBaseBmp"), Bitmap))
            ' The list is walked in counter order, which is the order the reader assigns blocks to
            ' counters.
            For Each objCounterRes As clsCounterResource In DirectCast(Member(objResource, "m_lstCountrRes"), List(Of clsCounterResource))
                WritePng(objFile, objCounterRes.CounterBaseBitmap)
                WritePng(objFile, objCounterRes.CounterBitmap)
            Next
        End Using

        Dim objFileMgr As New clsFileManager
        objFileMgr.ReadStyleFile(strFile)

        Assert.IsTrue(objFileMgr.StyleInfo.CheckSupportVersion())
        ' This file holds no counter count or sizes, so matching cells show the reader took both
        ' from the style's CounterInfo.
        AssertSameCells(objResource, objFileMgr.Resource, objStyle)
    End Sub

    Private Shared Sub WritePng(ByVal objFile As Stream, ByVal bmpImage As Bitmap)
        Dim objPng As New MemoryStream
        bmpImage.Save(objPng, Imaging.ImageFormat.Png)
        ' The Int32 prefix is in the machine's byte order, as BitConverter gives it.
        objFile.Write(BitConverter.GetBytes(CInt(objPng.Length)), 0, 4)
        ' WriteTo copies the whole buffer whatever Position is, so there is no need to rewind
        ' after Save.
        objPng.WriteTo(objFile)
    End Sub

    <Test>
    Public Sub TruncatedResourceIsRefusedWithTheVersionsMessage()
        Dim objStyle As clsStyleInfo = MakeStyle()
        Dim strFile As String = Path.Combine(m_strDir, "cut.jss")
        Call New clsFileManager().SaveStyleFile(strFile, objStyle, New clsMonitorResource(objStyle, MakeGroups()))
        Dim bytFile() As Byte = File.ReadAllBytes(strFile)
        ' Cutting 10 bytes off the end lands inside the last PNG block, which then holds fewer
        ' bytes than its length prefix announces.
        Array.Resize(bytFile, bytFile.Length - 10)
        File.WriteAllBytes(strFile, bytFile)

        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Call New clsFileManager().ReadStyleFile(strFile))
        StringAssert.StartsWith("[JSL_E003L07]", ex.Message)
    End Sub

    <Test>
    Public Sub FileWithAnotherHeaderIsRefused()
        Dim strFile As String = Path.Combine(m_strDir, "other.jss")
        ' The file starts with "PNG" instead of "JSS".
        File.WriteAllBytes(strFile, Text.Encoding.ASCII.GetBytes("PNG" & New String("x"c, 40)))

        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Call New clsFileManager().ReadStyleFile(strFile))
        StringAssert.StartsWith("[JSL_E005L05]", ex.Message)
    End Sub

    <Test>
    Public Sub PolygonClipLeavesPixelsOutsideAtTheBackgroundColour()
        Dim lstGroups As List(Of clsImageGropuItem) = MakeGroups()
        Dim objStyle As clsStyleInfo = MakeStyle()
        Using bmpBase As New Bitmap(lstGroups(0).ImageList(0).FilePath)
            ' Counter 1 is the triangle, with the 40x20 navy base and BACK_COLOR passed as the
            ' background.
            Dim objRes As New clsCounterResource(objStyle.CounterInfo(1), lstGroups(1).ImageList, bmpBase, BACK_COLOR)

            ' Cell 9 is the second cell of the second row: (8, 8) in the sheet.
            Assert.AreEqual(CellColor(9).ToArgb(), objRes.CounterBitmap.GetPixel(8 + 1, 8 + 1).ToArgb())
            ' Local (6,6) of the cell lies outside the triangle, so it must hold BACK_COLOR even
            ' though the source cell is fully coloured.
            Assert.AreEqual(BACK_COLOR.ToArgb(), objRes.CounterBitmap.GetPixel(8 + 6, 8 + 6).ToArgb())
            ' The counter's base image is cut with the same triangle: inside at (1,1) it keeps the
            ' navy base, and outside at (6,6) it gets the background.
            Assert.AreEqual(Color.Navy.ToArgb(), objRes.CounterBaseBitmap.GetPixel(1, 1).ToArgb())
            Assert.AreEqual(BACK_COLOR.ToArgb(), objRes.CounterBaseBitmap.GetPixel(6, 6).ToArgb())
        End Using
    End Sub

    <Test>
    Public Sub ClipRegionFailureIsWrapped()
        ' A one-point list encloses no area. The test expects making the region to fail and the
        ' failure to surface as an ApplicationException carrying this code.
        Dim objItem As New clsCounterInfoItem With {.ClipBasePoints = New List(Of Point) From {New Point(1, 1)}}
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Call New clsCounterResource().CreateClipRegion(3, 4, objItem))
        StringAssert.StartsWith("[JSL_E004L05]", ex.Message)
    End Sub

    <Test>
    Public Sub ProjectFileReadsBack()
        ' Unlike a style file, a project keeps the image groups themselves, so names and paths are
        ' checked as well as the style.
        Dim objProject As New clsProjectInfo With {.StyleInfo = MakeStyle(), .ImageGroup = MakeGroups()}
        Dim strFile As String = Path.Combine(m_strDir, "test.jsp")

        Dim objFileMgr As New clsFileManager
        objFileMgr.SaveProjectFile(strFile, objProject)
        Dim objRead As clsProjectInfo = objFileMgr.ReadProjectFile(strFile)

        Assert.AreEqual("1.0.3", objRead.Version)
        Assert.AreEqual(StyleXml(objProject.StyleInfo), StyleXml(objRead.StyleInfo))
        ' Checks that group and image order survive, since cell 9 of group 1 must still be
        ' "cell9".
        Assert.AreEqual("cell9", objRead.ImageGroup(1).ImageList(9).ImageName)
        ' FilePath comes back exactly as saved, here an absolute path into the test folder.
        Assert.AreEqual(objProject.ImageGroup(1).ImageList(9).FilePath, objRead.ImageGroup(1).ImageList(9).FilePath)
    End Sub

End Class
