' Holds the bitmaps used to draw counters: one base bitmap with a stored image size, and a list of
' clsCounterResource objects, each with its own base and counter bitmaps. The object is filled in
' one of two ways: from image files described by style information and image groups, or from a
' binary stream read according to the style's version. WriteResource writes the layout that the
' 1.0.2/1.0.3 reader expects. After loading, the style's transparent color is applied; drawing
' then goes through DrawBitmap for a counter and DrawBaseBitmap for a region of the base image.
' The object owns its bitmaps and releases them in Dispose, or when ReadResource loads again.
Imports System.Collections.Generic

Namespace BriviRen
Public Partial Class clsMonitorResource
    Implements IDisposable

    Private m_objBaseBmp As Bitmap = Nothing    ' Base bitmap object
    Private m_lstCountrRes As List(Of clsCounterResource)     ' Counter Resource List
    ''' <summary>
    ''' The size written to the resource for the base image. It is taken from the style when
    ''' building or reading version 1.0.1, and from the file when reading 1.0.2/1.0.3, never from
    ''' the bitmap's own dimensions.
    ''' </summary>
    Private m_szImgSize As Size

    Public Sub New()

        m_objBaseBmp = Nothing
        m_lstCountrRes = New List(Of clsCounterResource)
        m_szImgSize = Size.Empty

    End Sub
    Public Sub New(ByVal objRdSt As IO.Stream, ByVal objStyleInfo As clsStyleInfo)

        m_objBaseBmp = Nothing
        m_lstCountrRes = New List(Of clsCounterResource)
        m_szImgSize = Size.Empty

        ' The stream must be a FileStream, because CType fails for any other Stream. ReadResource
        ' closes the stream, so the caller cannot use it afterwards.
        ReadResource(CType(objRdSt, IO.FileStream), objStyleInfo)

    End Sub
    Public Sub New(ByVal objStyleInfo As clsStyleInfo, _
                   ByVal objImageGroup As List(Of clsImageGropuItem))

        Try
            m_objBaseBmp = Nothing
            m_lstCountrRes = New List(Of clsCounterResource)
            ' objImageGroup must hold at least one group whose first image is the base image, and
            ' every counter's ImageGroupId must be a valid index into it. Otherwise the index
            ' error is wrapped in the ApplicationException below.
            m_szImgSize = objStyleInfo.ImageSize

            ' Create base image
            m_objBaseBmp = New Bitmap(objImageGroup(0).ImageList(0).FilePath)

            ' Create resource
            For Each objCounterInfo As clsCounterInfoItem In objStyleInfo.CounterInfo
                ' Each counter receives its group's image list, the shared base bitmap and the
                ' transparent color; e.g. a counter with ImageGroupId 2 uses
                ' objImageGroup(2).ImageList.
                m_lstCountrRes.Add(New clsCounterResource(objCounterInfo, objImageGroup(objCounterInfo.ImageGroupId).ImageList, _
                                                          m_objBaseBmp, objStyleInfo.TransmitColor))
            Next

            ' Applied once all counters exist, to the base bitmap and to each counter.
            SetTransparentColor(objStyleInfo.TransmitColor)

        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E003L01), ex)
        End Try

    End Sub
    ' Read Resource
    Public Sub ReadResource(ByVal objRdSt As IO.FileStream, ByVal objStyleInfo As clsStyleInfo)
        Try
            ' Dispose object
            If IsNothing(m_objBaseBmp) = False Then
                ' The bitmaps already held are disposed first, so reading into a filled object
                ' replaces its content without leaking images.
                m_objBaseBmp.Dispose()
                m_objBaseBmp = Nothing
            End If
            For Each objRes As clsCounterResource In m_lstCountrRes
                objRes.Dispose()
            Next
            m_lstCountrRes.Clear()

            ' Select version
            Select Case objStyleInfo.Version
                ' Version 1.0.0, and any version not listed, reads nothing. The object is left
                ' with no base bitmap and no counters, and SetTransparentColor then does nothing.
                Case "1.0.0"
                Case "1.0.1"
                    ReadVer_1_0_1(objRdSt, objStyleInfo)
                Case "1.0.2", "1.0.3"
                    ReadVer_1_0_2(objRdSt)
            End Select

            SetTransparentColor(objStyleInfo.TransmitColor)

        Catch ex As ApplicationException
            ' ApplicationExceptions from the readers already carry a message and pass through;
            ' anything else is wrapped.
            Throw ex
        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E003L02), ex)
        Finally
            ' The stream is closed whether or not reading succeeded, so the stream passed in is
            ' consumed in every case.
            Try
                If IsNothing(objRdSt) = False Then
                    objRdSt.Close()
                    objRdSt.Dispose()
                    objRdSt = Nothing
                End If
            Catch ex As Exception
            End Try
        End Try

    End Sub
    ' Write resource
    Public Sub WriteResource(ByVal objWtSt As IO.Stream)

        Dim nCounterLen As Integer
        Dim bytLen() As Byte
        Dim objMemStream As IO.MemoryStream = Nothing
        Dim nImgLen As Integer
        Dim nWidth As Integer
        Dim nHeight As Integer

        ' Layout, with every integer an Int32 in BitConverter's byte order: the counter count,
        ' then the base block, then two blocks per counter (the counter base bitmap and the
        ' counter bitmap). Each block is length, width, height, then that many PNG bytes. Example:
        ' two counters give the 4-byte count followed by five blocks.
        Try

            ' Write number of counter
            nCounterLen = m_lstCountrRes.Count
            bytLen = BitConverter.GetBytes(nCounterLen)
            objWtSt.Write(bytLen, 0, 4)

            ' Write base bitmap
            objMemStream = New IO.MemoryStream
            ' The PNG is encoded into memory first because its length must be written before its
            ' bytes.
            m_objBaseBmp.Save(objMemStream, Imaging.ImageFormat.Png)
            nImgLen = CInt(objMemStream.Length)
            bytLen = BitConverter.GetBytes(nImgLen)
            objWtSt.Write(bytLen, 0, 4)
            ' Write width of image
            nWidth = m_szImgSize.Width
            bytLen = BitConverter.GetBytes(nWidth)
            objWtSt.Write(bytLen, 0, 4)
            ' Write height of image
            nHeight = m_szImgSize.Height
            bytLen = BitConverter.GetBytes(nHeight)
            objWtSt.Write(bytLen, 0, 4)
            ' Write bitmap data
            objWtSt.Write(objMemStream.ToArray, 0, CInt(objMemStream.Length))
            objMemStream.Close()
            objMemStream.Dispose()
            objMemStream = Nothing

            For Each objCounterRes As clsCounterResource In m_lstCountrRes

                ' Write base bitmap of counter
                objMemStream = New IO.MemoryStream
                objCounterRes.CounterBaseBitmap.Save(objMemStream, Imaging.ImageFormat.Png)
                nImgLen = CInt(objMemStream.Length)
                bytLen = BitConverter.GetBytes(nImgLen)
                objWtSt.Write(bytLen, 0, 4)
                ' Write width of base bitmap of counter
                nWidth = objCounterRes.ImageSize.Width
                bytLen = BitConverter.GetBytes(nWidth)
                objWtSt.Write(bytLen, 0, 4)
                ' Write height of base bitmap of counter
                nHeight = objCounterRes.ImageSize.Height
                bytLen = BitConverter.GetBytes(nHeight)
                objWtSt.Write(bytLen, 0, 4)
                ' Write bitmap data
                objWtSt.Write(objMemStream.ToArray, 0, CInt(objMemStream.Length))
                objMemStream.Close()
                objMemStream.Dispose()
                objMemStream = Nothing

                ' Write bitmap of counter
                objMemStream = New IO.MemoryStream
                objCounterRes.CounterBitmap.Save(objMemStream, Imaging.ImageFormat.Png)
                nImgLen = CInt(objMemStream.Length)
                bytLen = BitConverter.GetBytes(nImgLen)
                objWtSt.Write(bytLen, 0, 4)
                ' Write width of bitmap of counter
                nWidth = objCounterRes.ImageSize.Width
                bytLen = BitConverter.GetBytes(nWidth)
                objWtSt.Write(bytLen, 0, 4)
                ' Write height of bitmap of counter
                nHeight = objCounterRes.ImageSize.Height
                bytLen = BitConverter.GetBytes(nHeight)
                objWtSt.Write(bytLen, 0, 4)
                ' Write bitmap data
                objWtSt.Write(objMemStream.ToArray, 0, CInt(objMemStream.Length))
                objMemStream.Close()
                objMemStream.Dispose()
                objMemStream = Nothing

            Next

        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E003L03), ex)
        Finally
            ' Releases a memory stream left open when a write failed midway. objWtSt itself is not
            ' closed here, unlike the input stream in ReadResource.
            Try
                If IsNothing(objMemStream) = False Then
                    objMemStream.Close()
                    objMemStream.Dispose()
                    objMemStream = Nothing
                End If
            Catch ex As Exception
            End Try
        End Try

    End Sub

    ' Read resource of version 1.0.1
    ' Blocks hold only an Int32 length and the PNG bytes: the counter count and every size come
    ' from the style information.
    Private Sub ReadVer_1_0_1(ByVal objRdSt As IO.FileStream, ByVal objStyleInfo As clsStyleInfo)

        Try
            ' Reads must follow the file order: the base bitmap first, then, for each entry of
            ' CounterInfo, a counter base bitmap followed by the counter bitmap.
            m_szImgSize = objStyleInfo.ImageSize
            m_objBaseBmp = ReadBitmap(objRdSt)

            For Each objCounterInfo As clsCounterInfoItem In objStyleInfo.CounterInfo
                Dim objCounterBaseBmp As Bitmap = ReadBitmap(objRdSt)
                ' The ReadBitmap call in the argument list runs after the line above, so the
                ' second block becomes the counter bitmap.
                m_lstCountrRes.Add(New clsCounterResource(objCounterBaseBmp, ReadBitmap(objRdSt), _
                                                          objCounterInfo.ClipBaseRect.Size))
            Next

        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E003L06), ex)
        End Try

    End Sub

    ' Read resource of version 1.0.2 and 1.0.3, the layout that WriteResource writes
    Private Sub ReadVer_1_0_2(ByVal objRdSt As IO.FileStream)

        Dim szImage As Size

        Try
            ' The counter count comes from the file here, not from the style. A count of 0 or less
            ' reads no counter blocks.
            Dim nCounterLen As Integer = ReadInt32(objRdSt)

            ' ByRef fills m_szImgSize with the width and height stored in the base block.
            m_objBaseBmp = ReadBitmap(objRdSt, m_szImgSize)

            For i As Integer = 1 To nCounterLen
                Dim objCounterBaseBmp As Bitmap = ReadBitmap(objRdSt, szImage)
                ' Arguments are evaluated left to right, so szImage is passed after the second
                ' ReadBitmap has set it from the counter bitmap block.
                m_lstCountrRes.Add(New clsCounterResource(objCounterBaseBmp, ReadBitmap(objRdSt, szImage), szImage))
            Next

        Catch ex As Exception
            Throw New ApplicationException(clsCommon.GetMessage(modMessage.JSL_E003L07), ex)
        End Try

    End Sub

    ' Read one block: Int32 length, Int32 width and Int32 height, then the PNG bytes
    Private Function ReadBitmap(ByVal objRdSt As IO.Stream, ByRef szImage As Size) As Bitmap

        Dim nImgLen As Integer = ReadInt32(objRdSt)
        szImage = New Size(ReadInt32(objRdSt), ReadInt32(objRdSt))
        Return ReadPng(objRdSt, nImgLen)

    End Function

    ' Read one block of version 1.0.1: Int32 length, then the PNG bytes
    Private Function ReadBitmap(ByVal objRdSt As IO.Stream) As Bitmap

        Return ReadPng(objRdSt, ReadInt32(objRdSt))

    End Function

    Private Function ReadInt32(ByVal objRdSt As IO.Stream) As Integer

        ' Reads exactly four bytes, so a stream that ends inside an integer raises
        ' EndOfStreamException, which the version reader wraps.
        Return BitConverter.ToInt32(ReadBytes(objRdSt, 4), 0)

    End Function

    ' The bitmap is copied so that it does not depend on the stream it was decoded from.
    Private Function ReadPng(ByVal objRdSt As IO.Stream, ByVal nImgLen As Integer) As Bitmap

        ' Once the copy is made, both Using blocks dispose the decoded image and the byte buffer.
        Using objMemStream As New IO.MemoryStream(ReadBytes(objRdSt, nImgLen))
            Using objImage As Image = Image.FromStream(objMemStream)
                Return New Bitmap(objImage)
            End Using
        End Using

    End Function

    ' Unlike clsCommon.StreamCopy, this refuses a stream that ends early.
    Private Function ReadBytes(ByVal objRdSt As IO.Stream, ByVal nLength As Integer) As Byte()

        ' A single Read may return fewer bytes than asked, so this loops until nLength bytes are
        ' in. A length of 0 returns an empty array without reading.
        Dim bytData(nLength - 1) As Byte
        Dim nRead As Integer = 0
        While nRead < nLength
            Dim nCount As Integer = objRdSt.Read(bytData, nRead, nLength - nRead)
            If nCount <= 0 Then
                Throw New IO.EndOfStreamException()
            End If
            nRead += nCount
        End While
        Return bytData

    End Function

    ' Set transparent color
    Public Sub SetTransparentColor(ByVal objColor As Color)

        Try
            ' With no base bitmap, the counters are left untouched as well. Otherwise every pixel
            ' of exactly that color in the base bitmap becomes transparent, and each counter's own
            ' SetTransparentColor is called.
            If IsNothing(m_objBaseBmp) = False Then
                m_objBaseBmp.MakeTransparent(objColor)

                ' Set transparent color for each counter
                For Each objRes As clsCounterResource In m_lstCountrRes
                    objRes.SetTransparentColor(objColor)
                Next
            End If
        Catch ex As Exception
            Throw New ApplicationException( _
                clsCommon.GetMessage(modMessage.JSL_E003L04, objColor.ToString), ex)
        End Try

    End Sub

    Public Sub DrawBitmap(ByVal objGraph As Graphics, _
                          ByVal intCounterIndex As Integer, _
                          ByVal nImageID As Integer, _
                          ByVal ptPos As Point)

        Try
            ' intCounterIndex is a position in the counter list, in the order the counters were
            ' built or read. Any failure surfaces as an ApplicationException naming the index, the
            ' image ID and the position.
            m_lstCountrRes.Item(intCounterIndex).DrawBitmap(objGraph, nImageID, ptPos)
        Catch ex As Exception
            Throw New ApplicationException( _
                clsCommon.GetMessage(modMessage.JSL_E003L05, intCounterIndex, nImageID, ptPos.ToString), ex)
        End Try

    End Sub

    ' Draw base bitmap
    ' Area in ClipRect
    Public Sub DrawBaseBitmap(ByVal objGraph As Graphics, _
                              ByVal rcClipRect As Rectangle)

        Try
            ' The source and destination rectangles are the same, so the area is repainted from
            ' the base image at the same position. For example, (10, 20, 30, 40) copies those 30
            ' by 40 pixels to x 10, y 20.
            objGraph.DrawImage(m_objBaseBmp, _
                               rcClipRect, _
                               rcClipRect, _
                               GraphicsUnit.Pixel)
        Catch ex As Exception
            Throw New ApplicationException( _
                clsCommon.GetMessage(modMessage.JSL_E003L09, rcClipRect.ToString), ex)
        End Try

    End Sub

#Region "Dispose"

    Private disposedValue As Boolean = False

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        ' disposedValue turns repeated Dispose calls into no-ops. With disposing False, only the
        ' flag is set.
        If Not Me.disposedValue Then
            If disposing Then
                Try
                    If IsNothing(m_objBaseBmp) = False Then
                        m_objBaseBmp.Dispose()
                        m_objBaseBmp = Nothing
                    End If
                Catch ex As Exception
                End Try
                Try
                    For Each objRes As clsCounterResource In m_lstCountrRes
                        objRes.Dispose()
                        objRes = Nothing
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
        Me.disposedValue = True

    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
End Namespace
