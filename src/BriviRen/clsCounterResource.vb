' Builds and draws a monitor's counter graphics: one base image cell, plus a sheet that packs
' every item image into a grid eight cells wide, each cell the size of the counter's clip
' rectangle. The building constructor sets the cell size and then fills both bitmaps, clipping
' each cell to the counter's polygon when that polygon is not a plain rectangle. DrawBitmap then
' copies one cell to a target Graphics, picking the cell by id. The instance owns both bitmaps and
' frees them in Dispose.
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics

Imports BriviRen.clsCommon

Namespace BriviRen
    Partial Public Class clsCounterResource
        Implements IDisposable

        ''' <summary>
        ''' The counter sheet: item images in row-major order, COL_PARTITION_CNT cells per row, each
        ''' cell m_szImgSize.
        ''' </summary>
        Private m_objBmp As Bitmap = Nothing
        ''' <summary>
        ''' A single cell holding the clipped base image, drawn when DrawBitmap gets a negative id.
        ''' </summary>
        Private m_objBaseBmp As Bitmap = Nothing
        ''' <summary>
        ''' Size of one cell; the building constructor takes it from ClipBaseRect.Size, and every
        ''' bitmap and source rectangle here is sized from it.
        ''' </summary>
        Private m_szImgSize As Size

        ''' <summary>
        ''' Columns per sheet row. SetCounterBitamp lays cells out with it and DrawBitmap finds them
        ''' with it, so both stay consistent only while they share this value.
        ''' </summary>
        Public Const COL_PARTITION_CNT As Integer = 8

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both bitmaps stay Nothing, so DrawBitmap and SetTransparentColor fail on an instance
            ' built this way until the bitmaps are made.
            m_objBmp = Nothing
            m_objBaseBmp = Nothing
            m_szImgSize = Size.Empty
        End Sub

        ''' <summary>
        ''' Takes ownership of the given bitmaps: Dispose will dispose them, so the caller must not
        ''' dispose them while this instance is in use.
        ''' </summary>
        Public Sub New(ByVal objBaseBmp As Bitmap, ByVal objCounterBmp As Bitmap, ByVal szImageSize As Size)
            MyBase.New()
            m_objBmp = objCounterBmp
            m_objBaseBmp = objBaseBmp
            m_szImgSize = szImageSize
        End Sub

        Public Sub New(ByVal objCounterInfo As clsCounterInfoItem, _
                       ByVal objImageList As List(Of clsImageListItem), _
                       ByVal objBaseBitmap As Bitmap, _
                       ByVal colBackColor As Color)
            MyBase.New()
            Try
                ' The size must be set first, because both setters size their bitmaps from
                ' m_szImgSize.
                m_szImgSize = objCounterInfo.ClipBaseRect.Size
                SetCounterBaseBitamp(objCounterInfo, objBaseBitmap, colBackColor)
                SetCounterBitamp(objCounterInfo, objImageList, colBackColor)
            Catch ex As Exception
                ' The caller never receives this object, so the bitmaps made so far go here.
                Dispose()
                ' The inner exception is the setter's own wrapped error, so the message of the
                ' failing step is kept.
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L01), ex)
            End Try
        End Sub


        ''' <summary>
        ''' Loads each image file in objImageList, draws its clipped part into the next grid cell of
        ''' a new sheet, and replaces m_objBmp with that sheet.
        ''' </summary>
        Public Sub SetCounterBitamp(ByVal objCounterInfo As clsCounterInfoItem, ByVal objImageList As List(Of clsImageListItem), ByVal colBackColor As Color)
            Dim objImage As Bitmap = Nothing
            Dim objRegion As Region = Nothing
            Dim objGraph As Graphics = Nothing

            Try
                ' Rows round up: 10 images gives Fix(17 / 8) = 2 rows, so the sheet is 8 cells
                ' wide and 2 cells high. An empty list gives zero rows, and the zero-height Bitmap
                ' fails, so the error is reported as JSL_E004L06.
                Dim nImageCnt As Integer = objImageList.Count

                ' 画像行数作成
                Dim nRowCnt As Integer = Fix((nImageCnt + COL_PARTITION_CNT - 1) / COL_PARTITION_CNT)
                ' カウンタイメージ生成
                m_objBmp = New Bitmap(m_szImgSize.Width * COL_PARTITION_CNT, m_szImgSize.Height * nRowCnt)

                objGraph = Graphics.FromImage(m_objBmp)
                ' Cells past the last image, and pixels outside the clip polygon, keep this
                ' background colour.
                objGraph.Clear(colBackColor)

                Dim bNeedsClip As Boolean
                ' No points means no clip. Any count other than 0 or 4 always clips.
                Select Case objCounterInfo.ClipBasePoints.Count
                    Case 0
                        bNeedsClip = False
                    Case 4
                        ' Four points where 0–1 and 2–3 share a Y and 1–2 and 3–0 share an X form
                        ' an axis-aligned rectangle, which is drawn without a clip region.
                        If objCounterInfo.ClipBasePoints(0).X = objCounterInfo.ClipBasePoints(3).X And _
                           objCounterInfo.ClipBasePoints(0).Y = objCounterInfo.ClipBasePoints(1).Y And _
                           objCounterInfo.ClipBasePoints(2).X = objCounterInfo.ClipBasePoints(1).X And _
                           objCounterInfo.ClipBasePoints(2).Y = objCounterInfo.ClipBasePoints(3).Y Then
                            bNeedsClip = False
                        Else
                            bNeedsClip = True
                        End If
                    Case Else
                        bNeedsClip = True
                End Select

                Dim nCol As Integer = 0
                ' Top-left corner of the current cell on the sheet.
                Dim ptDisplay As Point
                ptDisplay.X = 0
                ptDisplay.Y = 0

                For Each objImageInfo As clsImageListItem In objImageList
                    ' After eight cells the cursor moves to the start of the next row.
                    If nCol >= COL_PARTITION_CNT Then
                        ptDisplay.X = 0
                        ptDisplay.Y = ptDisplay.Y + m_szImgSize.Height
                        nCol = 0
                    End If

                    objImage = New Bitmap(objImageInfo.FilePath)
                    If bNeedsClip Then
                        ' The region from the previous cell is freed before a new one replaces it.
                        If Not IsNothing(objRegion) Then
                            objRegion.Dispose()
                            objRegion = Nothing
                        End If

                        ' The clip is rebuilt per cell because the polygon must be moved to this
                        ' cell's offset.
                        objRegion = CreateClipRegion(ptDisplay.X, ptDisplay.Y, objCounterInfo)
                        objGraph.Clip = objRegion
                    End If

                    ' Group 0 takes its source from ClipBaseRect, like the base image; other
                    ' groups take it from ClipSourceRect. Both are scaled into one cell.
                    If objCounterInfo.ImageGroupId = 0 Then
                        objGraph.DrawImage(objImage, New Rectangle(ptDisplay.X, ptDisplay.Y, m_szImgSize.Width, m_szImgSize.Height), objCounterInfo.ClipBaseRect, GraphicsUnit.Pixel)
                    Else
                        ' クリップされたソース
                        objGraph.DrawImage(objImage, New Rectangle(ptDisplay.X, ptDisplay.Y, m_szImgSize.Width, m_szImgSize.Height), objCounterInfo.ClipSourceRect, GraphicsUnit.Pixel)
                    End If
                    ' Freed at once so only one file bitmap is open at a time; the Finally block
                    ' frees one left behind by an exception.
                    objImage.Dispose()
                    objImage = Nothing

                    ptDisplay.X = ptDisplay.X + m_szImgSize.Width
                    nCol = nCol + 1

                Next

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L06), ex)
            Finally
                ' Cleanup errors are swallowed so they cannot hide the exception already being
                ' thrown.
                Try
                    If Not IsNothing(objImage) Then
                        objImage.Dispose()
                        objImage = Nothing
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Not IsNothing(objRegion) Then
                        objRegion.Dispose()
                        objRegion = Nothing
                    End If
                Catch ex As Exception

                End Try

                If Not IsNothing(objGraph) Then objGraph.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Replaces m_objBaseBmp with one cell holding the ClipBaseRect part of objBaseBmp, clipped
        ''' by the same polygon rule as the sheet.
        ''' </summary>
        Public Sub SetCounterBaseBitamp(ByVal objCounterInfo As clsCounterInfoItem, ByVal objBaseBmp As Bitmap, ByVal colBackColor As Color)
            Dim objRegion As Region = Nothing
            Dim objGraph As Graphics = Nothing

            Try
                m_objBaseBmp = New Bitmap(m_szImgSize.Width, m_szImgSize.Height)
                objGraph = Graphics.FromImage(m_objBaseBmp)
                objGraph.Clear(colBackColor)

                Dim bNeedsClip As Boolean
                Select Case objCounterInfo.ClipBasePoints.Count
                    Case 0
                        bNeedsClip = False
                    Case 4
                        If objCounterInfo.ClipBasePoints(0).X = objCounterInfo.ClipBasePoints(3).X And _
                           objCounterInfo.ClipBasePoints(0).Y = objCounterInfo.ClipBasePoints(1).Y And _
                           objCounterInfo.ClipBasePoints(2).X = objCounterInfo.ClipBasePoints(1).X And _
                           objCounterInfo.ClipBasePoints(2).Y = objCounterInfo.ClipBasePoints(3).Y Then
                            bNeedsClip = False
                        Else
                            bNeedsClip = True
                        End If
                    Case Else
                        bNeedsClip = True
                End Select

                If bNeedsClip Then
                    If Not IsNothing(objRegion) Then
                        objRegion.Dispose()
                        objRegion = Nothing
                    End If

                    ' The base image is a single cell, so the clip polygon is placed at offset 0,
                    ' 0.
                    objRegion = CreateClipRegion(0, 0, objCounterInfo)
                    objGraph.Clip = objRegion
                End If

                ' The source is always ClipBaseRect here, whatever ImageGroupId is.
                objGraph.DrawImage(objBaseBmp, New Rectangle(0, 0, m_szImgSize.Width, m_szImgSize.Height), objCounterInfo.ClipBaseRect, GraphicsUnit.Pixel)

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L07), ex)

            Finally
                If Not IsNothing(objRegion) Then objRegion.Dispose()
                If Not IsNothing(objGraph) Then objGraph.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' The region of ClipBasePoints, which stand in the monitor's coordinates, moved into the cell
        ''' whose top-left corner is at the offset.
        ''' </summary>
        Public Function CreateClipRegion(ByVal offsetX As Integer, ByVal offsetY As Integer, ByVal objCounterInfo As clsCounterInfoItem) As Region
            Try
                ' One point per entry in ClipBasePoints; the callers reach this only when the
                ' polygon needs a clip.
                Dim ptPoints(objCounterInfo.ClipBasePoints.Count - 1) As Point
                For i As Integer = 0 To ptPoints.Length - 1
                    ' Example: point (110, 220), ClipBaseRect at (100, 200), offset (40, 0) gives
                    ' (50, 20) in the target bitmap.
                    ptPoints(i).X = objCounterInfo.ClipBasePoints(i).X - objCounterInfo.ClipBaseRect.X + offsetX
                    ptPoints(i).Y = objCounterInfo.ClipBasePoints(i).Y - objCounterInfo.ClipBaseRect.Y + offsetY
                Next

                ' The path is freed on leaving; the returned Region belongs to the caller, who
                ' must dispose it.
                Using objPath As New Drawing2D.GraphicsPath
                    objPath.AddPolygon(ptPoints)
                    Return New Region(objPath)
                End Using
            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L05, offsetX, offsetY), ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns the owned bitmap itself; it becomes unusable once Dispose runs.
        ''' </summary>
        Public ReadOnly Property CounterBitmap() As Bitmap
            Get
                Return m_objBmp
            End Get
        End Property

        Public ReadOnly Property CounterBaseBitmap() As Bitmap
            Get
                Return m_objBaseBmp
            End Get
        End Property

        Public ReadOnly Property ImageSize() As Size
            Get
                Return m_szImgSize
            End Get
        End Property

        ''' <summary>
        ''' 透過色設定
        ''' </summary>
        ''' <param name="objColor">色</param>
        ''' <remarks></remarks>
        Public Sub SetTransparentColor(ByVal objColor As Color)
            Try
                ' Both bitmaps must already exist. The base image is changed first, so a failure
                ' on the sheet leaves only the base transparent.
                m_objBaseBmp.MakeTransparent(objColor)
                m_objBmp.MakeTransparent(objColor)
            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L03, objColor.ToString), ex)
            End Try
        End Sub

        Public Sub DrawBitmap(ByVal objGraph As Graphics, ByVal nId As Integer, ByVal ptPos As Point)

            Dim ptSource As Point

            Try
                ' A negative id draws the whole base cell instead of a sheet cell.
                If nId < 0 Then
                    objGraph.DrawImage(m_objBaseBmp, New Rectangle(ptPos.X, ptPos.Y, m_szImgSize.Width, m_szImgSize.Height), New Rectangle(0, 0, m_szImgSize.Width, m_szImgSize.Height), GraphicsUnit.Pixel)
                Else
                    ' Id to cell: with 20×30 cells, id 10 is column 10 Mod 8 = 2, row 10 \ 8 = 1,
                    ' so the source is (40, 30).
                    ptSource.X = (nId Mod COL_PARTITION_CNT) * m_szImgSize.Width
                    ptSource.Y = (nId \ COL_PARTITION_CNT) * m_szImgSize.Height

                    objGraph.DrawImage(m_objBmp, New Rectangle(ptPos.X, ptPos.Y, m_szImgSize.Width, m_szImgSize.Height), New Rectangle(ptSource.X, ptSource.Y, m_szImgSize.Width, m_szImgSize.Height), GraphicsUnit.Pixel)
                End If

            Catch ex As Exception
                ' The id, target position and cell size are put in the message for diagnosis.
                Throw New ApplicationException(GetMessage(modMessage.JSL_E004L04, nId, ptPos.ToString(), m_szImgSize.ToString()), ex)

            End Try
        End Sub

#Region "IDisposable Support"
        Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' The flag makes repeated Dispose calls harmless; each bitmap is freed in its own Try
            ' so one failure does not stop the other.
            If Not Me.disposedValue Then
                If disposing Then
                    Try
                        If Not IsNothing(m_objBmp) Then
                            m_objBmp.Dispose()
                            m_objBmp = Nothing
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If Not IsNothing(m_objBaseBmp) Then
                            m_objBaseBmp.Dispose()
                            m_objBaseBmp = Nothing
                        End If
                    Catch ex As Exception

                    End Try

                End If

            End If
            Me.disposedValue = True
        End Sub

        ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
        Public Sub Dispose() Implements IDisposable.Dispose
            ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

End Namespace
