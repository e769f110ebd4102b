' Reads and writes two file kinds. A style file has a three-character ASCII header, a four-byte
' length, the XML of a clsStyleInfo of that length, and then resource data that clsMonitorResource
' reads from, or writes to, the same stream. A project file is only the XML of a clsProjectInfo.
' ReadStyleFile keeps its results in the two fields shown through the properties, while the
' project methods return or take their object directly. Saving stamps version constants into the
' objects first, and every failure comes back as an ApplicationException naming the file.
Imports System.IO

Imports BriviRen.clsCommon

Namespace BriviRen
    Public Class clsFileManager
        Implements IDisposable

        ''' <summary>
        ''' Set by ReadStyleFile; Nothing until a style file has been read.
        ''' </summary>
        Protected m_objStyleInfo As clsStyleInfo
        Protected m_objResource As clsMonitorResource

        ''' <summary>
        ''' Written into the objects on save; reading does not compare them.
        ''' </summary>
        Public Const STYLE_VERSION As String = "1.0.3"
        Public Const PROJECT_VERSION As String = "1.0.3"

        ''' <summary>
        ''' The first three bytes of every style file; ReadStyleFile rejects a file whose header
        ''' differs.
        ''' </summary>
        Public Const FILE_HEADER As String = "JSS"

        Public Sub New()
            MyBase.New()
            m_objStyleInfo = Nothing
            m_objResource = Nothing
        End Sub

        Public ReadOnly Property StyleInfo() As clsStyleInfo
            Get
                Return m_objStyleInfo
            End Get
        End Property

        Public ReadOnly Property Resource() As clsMonitorResource
            Get
                Return m_objResource
            End Get
        End Property

        ''' <summary>
        ''' スタイルファイル読込処理
        ''' </summary>
        ''' <param name="strFileName">ファイル名</param>
        ''' <remarks></remarks>
        Public Sub ReadStyleFile(ByVal strFileName)
            Dim objFileStream As FileStream = Nothing
            ' Seven bytes: three for the header and four for the Int32 XML length.
            Dim btBuffer(6) As Byte
            Dim objMemStream As MemoryStream = Nothing
            Try
                objFileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
                objFileStream.Read(btBuffer, 0, 7)
                Dim strHeader As String = System.Text.Encoding.ASCII.GetString(btBuffer, 0, 3)
                If strHeader <> FILE_HEADER Then
                    Throw New ApplicationException(GetMessage(modMessage.JSL_E005L05, strFileName))
                End If

                ' Bytes 3 to 6 hold the XML length in the machine's byte order, as written by
                ' BitConverter in SaveStyleFile.
                Dim nLength As Integer = BitConverter.ToInt32(btBuffer, 3)

                objMemStream = New MemoryStream
                ' The header's length bounds the XML block, so the deserializer reads only that
                ' block from the memory stream, and the file stream is left where the copy ended
                ' for the resource read below.
                StreamCopy(objFileStream, objMemStream, nLength)

                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(clsStyleInfo))

                ' Rewind after the copy, or the deserializer would start at the end of the data.
                objMemStream.Seek(0, SeekOrigin.Begin)
                m_objStyleInfo = xs.Deserialize(objMemStream)

                ' The resource reads the rest of the file from the current stream position, so it
                ' must come after the XML copy.
                m_objResource = New clsMonitorResource(objFileStream, m_objStyleInfo)

            Catch ex As ApplicationException
                ' Errors already wrapped, such as the header check above, pass through with their
                ' own message instead of being wrapped again.
                Throw ex

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E005L01, strFileName), ex)

            Finally
                ' Both streams are closed on success and on failure; errors while closing are
                ' ignored so they cannot replace the original exception.
                Try
                    If Not IsNothing(objFileStream) Then
                        objFileStream.Close()
                        objFileStream.Dispose()
                        objFileStream = Nothing
                    End If
                Catch ex As Exception
                End Try

                Try
                    If Not IsNothing(objMemStream) Then
                        objMemStream.Close()
                        objMemStream.Dispose()
                        objMemStream = Nothing
                    End If
                Catch ex As Exception
                End Try

            End Try
        End Sub

        ''' <summary>
        ''' スタイルファイル保存処理
        ''' </summary>
        ''' <param name="strFileName">ファイル名</param>
        ''' <param name="objStyleInfo">スタイル情報</param>
        ''' <param name="objResource">モニタリソース</param>
        ''' <remarks></remarks>
        Public Sub SaveStyleFile(ByVal strFileName As String, ByVal objStyleInfo As clsStyleInfo, ByVal objResource As clsMonitorResource)
            Dim objFileStream As FileStream = Nothing
            Dim btBuffer(8) As Byte
            Dim objMemStream As MemoryStream = Nothing

            Try
                ' This changes the caller's object, so the version stays stamped on it after the
                ' save.
                objStyleInfo.Version = STYLE_VERSION

                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(clsStyleInfo))
                objMemStream = New MemoryStream
                xs.Serialize(objMemStream, objStyleInfo)

                ' FileMode.Create truncates an existing file, so a save that fails midway leaves
                ' it partly written.
                objFileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write)

                btBuffer = System.Text.Encoding.ASCII.GetBytes(FILE_HEADER)
                objFileStream.Write(btBuffer, 0, 3)

                ' Length is a Long, so GetBytes returns eight bytes; only the first four are
                ' written, to match the Int32 that ReadStyleFile reads back.
                btBuffer = BitConverter.GetBytes(objMemStream.Length)
                objFileStream.Write(btBuffer, 0, 4)

                ' The serializer left the position at the end; rewind so the copy writes the whole
                ' XML.
                objMemStream.Seek(0, SeekOrigin.Begin)
                StreamCopy(objMemStream, objFileStream, objMemStream.Length)

                ' The resource goes after the XML block, the same order ReadStyleFile reads it in.
                objResource.WriteResource(objFileStream)
                ' Flushed here so that a write failure is reported, not lost in Close below.
                objFileStream.Flush()

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E005L02, strFileName), ex)

            Finally
                Try
                    If Not IsNothing(objFileStream) Then
                        objFileStream.Close()
                        objFileStream.Dispose()
                        objFileStream = Nothing
                    End If
                Catch ex As Exception
                End Try

                Try
                    If Not IsNothing(objMemStream) Then
                        objMemStream.Close()
                        objMemStream.Dispose()
                        objMemStream = Nothing
                    End If
                Catch ex As Exception
                End Try
            End Try
        End Sub

        ''' <summary>
        ''' プロジェクトファイル読込処理
        ''' </summary>
        ''' <param name="strFileName">ファイル名</param>
        ''' <remarks></remarks>
        Public Function ReadProjectFile(ByVal strFileName) As clsProjectInfo
            ' Project files have no header or length; the whole file is one XML document.
            Dim objFileStream As FileStream = Nothing

            Try
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(clsProjectInfo))
                objFileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
                Dim objProjectInfo As clsProjectInfo
                objProjectInfo = xs.Deserialize(objFileStream)

                Return objProjectInfo

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E005L03, strFileName), ex)

            Finally
                Try
                    If Not IsNothing(objFileStream) Then
                        objFileStream.Close()
                        objFileStream.Dispose()
                        objFileStream = Nothing
                    End If
                Catch ex As Exception
                End Try

            End Try
        End Function

        ''' <summary>
        ''' プロジェクトファイル保存処理
        ''' </summary>
        ''' <param name="strFileName">ファイル名</param>
        ''' <param name="objProjectInfo">プロジェクト情報</param>
        ''' <remarks></remarks>
        Public Sub SaveProjectFile(ByVal strFileName As String, ByVal objProjectInfo As clsProjectInfo)
            Dim objFileStream As FileStream = Nothing

            Try
                ' objProjectInfo.StyleInfo must not be Nothing, since both version fields are set
                ' before writing.
                objProjectInfo.Version = PROJECT_VERSION
                objProjectInfo.StyleInfo.Version = STYLE_VERSION

                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(clsProjectInfo))
                objFileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write)
                xs.Serialize(objFileStream, objProjectInfo)
                objFileStream.Flush()

            Catch ex As Exception
                Throw New ApplicationException(GetMessage(modMessage.JSL_E005L04, strFileName), ex)

            Finally
                Try
                    If Not IsNothing(objFileStream) Then
                        objFileStream.Close()
                        objFileStream.Dispose()
                        objFileStream = Nothing
                    End If
                Catch ex As Exception
                End Try

            End Try
        End Sub

#Region "IDisposable Support"
        Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Nothing is released here; the flag is the only state this Dispose changes.
            If Not Me.disposedValue Then
                If disposing Then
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
