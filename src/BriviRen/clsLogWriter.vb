' Appends timestamped lines to three log files: an application log, an error log and a debug log.
' The files are set through shared state stored once by Initialize; until it runs, the file names
' are empty and every write method returns without writing. Each public write builds its lines and
' hands them to WriteFile. WriteFile takes an exclusive lock on the file with FileLockOpen,
' rotates the file through CheckFileSize once it reaches the size limit, and appends UTF-8 lines
' at the end. The write methods swallow their own failures, so logging does not raise to the
' caller. The public helpers FileLockOpen and FileStreamCopy throw ApplicationException instead.
Imports System.Threading
Imports System.IO

Namespace BriviRen
Public Class clsLogWriter

    Private Const MODULE_ID = "clsLogWriter"
    Private Const MODULE_NM = "Log output class"

    '--------------------------------------------------------------------------------------------------------------------------
    ' Property definition
    '--------------------------------------------------------------------------------------------------------------------------
    ' Init flag
    Protected Shared m_blnInitFlag As Boolean = False
    Protected Shared m_strLogFile As String = "" ' Log file
    Protected Shared m_strErrLogFile As String = "" ' Error log file
    Protected Shared m_strDebugLogFile As String = "" ' Debug log file
    Protected Shared m_blnDebugFlag As Boolean = False ' Is Output log
    Protected Shared m_blnNetworkCheckFlag As Boolean = False ' Is need check network connection of output dir
    ''' <summary>
    ''' Rotation threshold in bytes. A file is rotated when its length is greater than or equal to
    ''' this value; with the default, a 1,024,000-byte file is rotated before the next line is
    ''' added.
    ''' </summary>
    Protected Shared m_lngLogFileSize As Long = 1024000 ' Log file size

    '--------------------------------------------------------------------------------------------------------------------------
    ' Initialize
    ' Input : ""First argument""     Log file
    '         ""Second argument""    Error log file
    '         ""Third argument""     Debug log file
    '         ""Fourth argument""    Is output debug log
    '         ""Fifth argument""     Log file size
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Public Shared Sub Initialize(ByVal strLogFile As String, _
                                 ByVal strErrLogFile As String, _
                                 ByVal strDebugLogFile As String, _
                                 ByVal blnDebugFlag As Boolean, _
                                 ByVal lngLogFileSize As Long)

        ' Only stores the values and touches no file. A bad path shows up later as writes that
        ' return False. Calling it again switches every writer to the new files.
        m_blnInitFlag = True
        m_strLogFile = strLogFile
        m_strErrLogFile = strErrLogFile
        m_strDebugLogFile = strDebugLogFile
        m_blnDebugFlag = blnDebugFlag
        m_lngLogFileSize = lngLogFileSize

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------
    ' Check file size
    ' Input : ""First argument""     Log file name
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Private Shared Function CheckFileSize(ByVal strLogFileName As String) As Boolean

        ' Rotates by path. When the file has reached the limit, any existing .old file is deleted
        ' and the log is renamed, e.g. app.log becomes app.log.old, so only one previous
        ' generation is kept. Any I/O error, such as the file being held open elsewhere, returns
        ' False instead of throwing.
        Dim objInfo As IO.FileInfo
        Dim strOldFileName As String

        Try

            If File.Exists(strLogFileName) = True Then
                objInfo = New FileInfo(strLogFileName)
                If objInfo.Length >= m_lngLogFileSize Then
                    strOldFileName = strLogFileName & ".old"
                    If File.Exists(strOldFileName) = True Then
                        File.Delete(strOldFileName)
                    End If

                    File.Move(strLogFileName, strOldFileName)

                End If
            End If

            objInfo = Nothing

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function
    ' FileStream Lock Open
    Public Shared Function FileLockOpen(ByVal strFileName As String, _
                                        ByVal nFileMode As FileMode, _
                                        ByVal nFileAccess As FileAccess, _
                                        Optional ByVal nLoopNum As Integer = 240, _
                                        Optional ByVal nStep As Integer = 10) As FileStream

        Dim bolLock As Boolean = False
        Dim objFs As FileStream = Nothing

        ' An empty name returns Nothing at once, without any attempt to open.
        If strFileName = "" Then Return Nothing

        Try

            Dim bolOpen As Boolean = False

            ' Retries only on IOException, which is what a sharing violation raises. With the
            ' defaults, i runs 0, 10, ..., 240, giving 25 attempts. The sleep after each failure
            ' grows by nStep, so the waits add up to about 3 seconds before giving up.
            For i As Integer = 0 To nLoopNum Step nStep
                Try
                    ' FileShare.None makes the lock exclusive. Any other caller of this method, in
                    ' this or another process, keeps failing with IOException and retrying until
                    ' this stream is closed.
                    objFs = New FileStream(strFileName, nFileMode, nFileAccess, FileShare.None)
                    bolOpen = True
                    Exit For
                Catch ex As IOException
                End Try
                Thread.Sleep(i)
            Next
            ' When every attempt fails, the caller gets Nothing rather than an exception;
            ' WriteFile treats that as a failed write.
            If bolOpen = False Then
                objFs = Nothing
            End If

        Catch ex As Exception
            ' Any error other than IOException, such as denied access, becomes an
            ' ApplicationException carrying the file name. A stream opened before the error is
            ' closed first so the lock is not left held.
            Try
                If IsNothing(objFs) = False Then
                    objFs.Close()
                End If
            Catch exInner As Exception
            End Try
            objFs = Nothing
            Throw New ApplicationException( _
                clsCommon.GetMessage(modMessage.JSL_E002L01, strFileName), ex)

        End Try

        Return objFs

    End Function
    ' FileStream Copy
    Public Shared Sub FileStreamCopy(ByVal objSrcFs As FileStream, ByVal objDestFs As FileStream)

        ' Copies in 256-byte chunks from the start of the source, whatever its current position,
        ' until the source length has been written. The destination is written at its own current
        ' position, and the source is left positioned at its end.
        Dim bytBuf(256 - 1) As Byte

        Try

            Dim nReadLen As Integer = 0
            Dim nTotalLen As Integer = 0
            Dim nFileLen As Integer = objSrcFs.Length

            objSrcFs.Seek(0, SeekOrigin.Begin)

            For i As Integer = 1 To 1000000
                If nTotalLen >= nFileLen Then
                    Exit For
                End If

                nReadLen = objSrcFs.Read(bytBuf, 0, 256)
                objDestFs.Write(bytBuf, 0, nReadLen)
                nTotalLen = nTotalLen + nReadLen

            Next

        Catch ex As Exception
            ' Any read or write error is rethrown as ApplicationException, with the original kept
            ' as the inner exception.
            Throw New ApplicationException( _
                "ファイルストリームコピー失敗", ex)

        End Try

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------
    ' Check file size (using file stream)
    ' Input : ""First argument""     Log file name
    '       : ""Second arguments""   File stream
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Private Shared Function CheckFileSize(ByVal strLogFileName As String, _
                                          ByVal objFs As FileStream) As Boolean

        ' Rotates while the caller holds the exclusive stream. Instead of renaming, the content is
        ' copied into the .old file, which FileMode.Create overwrites, and the open file is then
        ' cut to zero length. Example: with a 1,024,000 limit, a 1,100,000-byte app.log is copied
        ' to app.log.old, and WriteFile then appends to an empty app.log.
        Dim objInfo As IO.FileInfo
        Dim strOldFileName As String
        Dim objOldLogFs As FileStream = Nothing

        Try

            ' If file size is over
            If File.Exists(strLogFileName) = True Then
                objInfo = New FileInfo(strLogFileName)
                ' Over
                If objInfo.Length >= m_lngLogFileSize Then
                    ' Copy to old log file
                    strOldFileName = strLogFileName + ".old"
                    objOldLogFs = New FileStream(strOldFileName, FileMode.Create, FileAccess.Write)
                    FileStreamCopy(objFs, objOldLogFs)
                    objOldLogFs.Close()
                    objOldLogFs = Nothing
                    ' The stream is rewound and emptied, so the later seek to the end in WriteFile
                    ' lands at offset 0.
                    objFs.Seek(0, SeekOrigin.Begin)
                    objFs.SetLength(0)
                    objFs.Flush()

                End If
            End If

            objInfo = Nothing

            Return True

        Catch ex As Exception
            ' Any failure returns False. WriteFile then skips the write and reports failure, so a
            ' rotation problem loses that entry rather than growing the file past the limit.
            Return False
        Finally
            Try
                ' Closes the .old stream if the copy failed midway, so that file is not left open.
                If IsNothing(objOldLogFs) = False Then
                    objOldLogFs.Close()
                    objOldLogFs = Nothing
                End If
            Catch ex As Exception
            End Try
        End Try

    End Function

    '--------------------------------------------------------------------------------------------------------------------------
    ' Write files
    ' Input : ""First argument""     Log file name
    '         ""Second arguments""  Log data (array)
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Protected Shared Function WriteFile(ByVal strFileName As String, _
                                        ByVal ParamArray strLogText() As String) As Boolean

        ' Returns True only when the lock was taken, rotation succeeded and every line was handed
        ' to the writer.
        Dim bolRes As Boolean = False
        Dim objFileStream As FileStream = Nothing
        Dim objStrWriter As StreamWriter = Nothing

        If strFileName = "" Then Return False

        Try
            ' OpenOrCreate creates a missing log file. ReadWrite is required because rotation
            ' reads the content back to copy it.
            objFileStream = FileLockOpen(strFileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            If IsNothing(objFileStream) = False Then

                ' Exit Try skips setting bolRes, so a failed rotation returns False while Finally
                ' still releases the lock.
                If CheckFileSize(strFileName, objFileStream) = False Then Exit Try

                ' Moves to the end so new lines follow the existing content. OpenOrCreate
                ' positions at offset 0, and writing there would overwrite the oldest lines.
                objFileStream.Seek(0, SeekOrigin.End)
                objStrWriter = New StreamWriter(objFileStream, System.Text.Encoding.UTF8)

                ' Write log data
                For i As Integer = 0 To strLogText.Length - 1
                    ' Empty strings are skipped, so blank elements produce no blank lines.
                    If strLogText(i).Length > 0 Then
                        Call objStrWriter.WriteLine(strLogText(i))
                    End If
                Next
            Else
                objFileStream = Nothing
                Return False
            End If

            bolRes = True

        Catch ex As Exception
        Finally
            ' The writer is closed first so its buffered text is flushed into the stream. Closing
            ' the stream afterwards releases the exclusive lock for other writers.
            Try
                If IsNothing(objStrWriter) = False Then
                    Call objStrWriter.Close()
                    objStrWriter = Nothing
                End If
            Catch exInner As Exception
            End Try
            Try
                If IsNothing(objFileStream) = False Then
                    Call objFileStream.Close()
                    objFileStream = Nothing
                End If
            Catch exInner As Exception
            End Try
        End Try

        Return bolRes

    End Function

    '--------------------------------------------------------------------------------------------------------------------------
    ' Write to debug log file
    ' Input : ""First argument""  Log data
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Public Shared Sub WriteDebugLog(ByVal strLogText)

        ' Nothing is written unless a debug file was named and the debug flag is on. The line is
        ' the millisecond timestamp, a comma, then the text as given, with line breaks kept.
        If m_strDebugLogFile = "" Then Exit Sub
        If m_blnDebugFlag = False Then Exit Sub

        Try
            ' Create log data
            Dim strLog As String = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") & "," & strLogText

            ' Write to log file
            WriteFile(m_strDebugLogFile, strLog)

        Catch ex As Exception
        End Try

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------
    ' Write application log
    ' Input : ""First argument""   Module Name
    '         ""Second argument""  Method Name
    '         ""Third argument""   Source (Main message)
    '         ""Fourth argument""  Message
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Public Shared Sub WriteApplicationLog(ByVal strModule As String, _
                                          ByVal strMethod As String, _
                                          ByVal strSource As String, _
                                          ByVal strMessage As String)

        ' Builds four comma-separated fields: timestamp, Module.Method, source and message.
        Try
            ' Create log data
            Dim strLog As String = Format(Now, "yyyy/MM/dd HH:mm:ss.fff") & "," & strModule & _
                                   "." & strMethod & "," & strSource & "," & strMessage

            ' Replace CRLF to " "
            strLog = Replace(strLog, vbCrLf, " ")

            ' The line is already built at this point, but with no log file configured nothing is
            ' written.
            If m_strLogFile = "" Then Exit Try
            ' Write to log file
            WriteFile(m_strLogFile, strLog)

        Catch ex As Exception
        End Try

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------
    ' Write exception log
    ' Input : ""First argument""  Object of Exception class
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Public Shared Sub WriteExceptionLog(ByVal objException As Exception)

        Dim arrLog As ArrayList = Nothing
        ' The time is taken once, before the loop, so every line of one exception chain carries
        ' the same timestamp.
        Dim logDateTime As DateTime = Now

        Try

            arrLog = New ArrayList
            Dim exLoop As Exception = objException
            ' Walks the InnerException chain for at most 101 levels and stops at the first
            ' Nothing; a Nothing argument writes nothing.
            For i As Integer = 0 To 100

                If IsNothing(exLoop) Then Exit For

                Dim strWk As String
                ' TargetSite is Nothing for an exception that was never thrown. Its field is then
                ' left empty, so the line keeps the same number of columns.
                If IsNothing(exLoop.TargetSite) Then
                    strWk = Format(logDateTime, "yyyy/MM/dd HH:mm:ss.fff") & ",," & _
                            exLoop.Source & "," & _
                            exLoop.Message
                Else
                    strWk = Format(logDateTime, "yyyy/MM/dd HH:mm:ss.fff") & "," & _
                            exLoop.TargetSite.ToString & "," & _
                            exLoop.Source & "," & _
                            exLoop.Message
                End If
                ' Inserting at index 0 reverses the chain, so the innermost cause is written
                ' first. For example, an ApplicationException wrapping an IOException gives the
                ' IOException line, then the ApplicationException line. CRLF becomes a tab so each
                ' exception stays on one line.
                arrLog.Insert(0, strWk.Replace(vbCrLf, vbTab))

                exLoop = exLoop.InnerException

            Next

            If arrLog.Count > 0 Then

                ' Array 作成
                Dim strWrtBuf(arrLog.Count - 1) As String
                ' The lines are copied into a String array to fit WriteErrorLog's ParamArray, so
                ' the whole chain goes to the file in one locked write.
                For i As Integer = 0 To arrLog.Count - 1
                    strWrtBuf(i) = CStr(arrLog.Item(i))
                Next

                ' Error log に出力
                Try
                    WriteErrorLog(strWrtBuf)
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        Finally
            Try
                If IsNothing(arrLog) = False Then
                    arrLog.Clear()
                    arrLog = Nothing
                End If
            Catch exInner As Exception
            End Try
        End Try

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------
    ' Write to error log file
    ' Input : ""First argument""  Array of log data
    ' Output: ""None""
    '--------------------------------------------------------------------------------------------------------------------------
    Private Shared Sub WriteErrorLog(ByVal ParamArray strLogText() As String)

        ' Skipped when no error log file was configured.
        If m_strErrLogFile = "" Then Exit Sub

        Try
            ' Write log file
            WriteFile(m_strErrLogFile, strLogText)
        Catch ex As Exception
        End Try

    End Sub


End Class
End Namespace
