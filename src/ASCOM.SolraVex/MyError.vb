''' <summary>
''' Holds the last error code read from the card and writes each new non-zero code to the
''' card-error log.
''' </summary>
Public Class MyError
    Private m_Error_Num As UInt32 = 0 ' Error return from Card
    Private m_OldError_Num As UInt32 = 0
    Private m_Error_Log_FileName As String = ""


    ''' <summary>
    ''' errorNumber is untyped, so any value that compares with numbers is accepted. Zero or
    ''' negative gives an empty string, and a code with no case gives "Error: n". For example,
    ''' 31 gives "31: Bad Checksum in Received Packet" and 250 gives "Error: 250". Codes 34 and
    ''' 35 share the same text.
    ''' </summary>
    Public Shared Function Error2Txt(ByVal errorNumber) As String
        Dim txt As String = ""

        If errorNumber > 0 Then

            '//===================================================
            '// Code error return by the function
            Select Case errorNumber
                Case 1
                    txt = errorNumber & ": Card Not Fond"
                Case 4
                    txt = errorNumber & ": Card Lost"
                Case 19
                    txt = errorNumber & ": Commun. Lost"
                Case 20
                    txt = errorNumber & ": Card Not Found"
                Case 31
                    txt = errorNumber & ": Bad Checksum in Received Packet"
                Case 32
                    txt = errorNumber & ": Bad Header in Received Packet"
                Case 33
                    txt = errorNumber & ": StandBy"
                Case 34 ' DLL detected non valid command (yellow alert)
                    txt = errorNumber & ": Bad Command Parameters"
                Case 35
                    txt = errorNumber & ": Bad Command Parameters"
                Case 36
                    txt = errorNumber & ": Too Fast Direction Change"


                    '//===================================================
                    '// Some Variables out of range

                Case 100 ' Rotate do not turn, Sensor not changing state after plenty of time
                    txt = errorNumber & ": Rotate too Slow"
                Case 101 ' Shutter not start move after plenty of time
                    txt = errorNumber & ": Shutter not start"
                Case 102 ' Shutter never reach end of stroke
                    txt = errorNumber & ": Shutter move to long"
                Case 103 ' Open shutter command but inside weather Protect is TRUE
                    txt = errorNumber & ": Weather protect"
                Case 104 ' Power or Battery fail
                    txt = errorNumber & ": Power Fail or Battery Low"
                Case 105 ' Power ON GOTO Failure
                    txt = errorNumber & ": Power GoTo Failure"
                Case 106 ' Feature Free input close shutter if defined open and opposite
                    txt = errorNumber & ": FreeInput-Close Shutter"
                Case 107 ' GoTo Az Out of Range
                    txt = errorNumber & ": GoTo Az Not In Range"
                Case 108 ' GoTo RotateAngle Out of Range
                    txt = errorNumber & ": GoTo RotateAngle Not In Range"
                Case 109
                    txt = errorNumber & ": Dome Out Of Limits"

                Case Else
                    txt = "Error: " & errorNumber

            End Select
        End If

        Return txt

    End Function


    '//===================================================
    ' Name: GetErrorLogFileName
    ' Purpose:
    '   Return error log file Name
    '//===================================================
    Public Shared Function GetErrorLogFileName() As String
        ' The card-error log sits in the same folder as the program log. Only the file-name
        ' part of DefaultProgramLogCardError is used.
        Dim FileDir As String = My.Computer.FileSystem.GetParentPath(Log.GetLogFileName(My.Settings.Def_Log_FileName, DefaultProgramLogFileName))
        GetErrorLogFileName = FileDir & "\" & My.Computer.FileSystem.GetName(DefaultProgramLogCardError)
    End Function

    '//===================================================
    ' Name: AddToErrorLog
    ' Param:
    '   ByVal ErrorNumStr as string  - Error number
    '   ByVal errorInfo as string    - Error information
    ' Purpose:
    '   Add a card error to error log
    '//===================================================
    Public Sub AddToErrorLog(ByVal ErrorNumStr As String, ByVal errorInfo As String)
        ' Code 33 is never written to the error log. The test is on the string, so only the
        ' exact text "33" is skipped.
        If ErrorNumStr = "33" Then
            ' Is trace  EC_HOME_FIND_MANUAL_START Do nothing
            Exit Sub
        End If
        Dim LogEntry As String
        Dim LogFileName As String = ""
        ' Cached per instance after the first call.
        If m_Error_Log_FileName = "" Then
            m_Error_Log_FileName = GetErrorLogFileName()
        End If
        LogFileName = m_Error_Log_FileName
        ' Resolved again on each call, because GetLogFileName keeps a path only while that
        ' file exists.
        LogFileName = Log.GetLogFileName(LogFileName, DefaultProgramLogCardError)

        ' Rotating before the append means that after a rotation the new entry opens the fresh
        ' file.
        Log.TruncateLog(LogFileName)

        LogEntry = Now & "; " & ErrorNumStr & "; " & errorInfo & vbCrLf

        Try
            ' Write errors are swallowed so a logging failure never reaches card handling.
            ' TruncateLog above is outside this Try and can still throw.
            My.Computer.FileSystem.WriteAllText(LogFileName, LogEntry, True)
        Catch ex As Exception

        End Try

    End Sub
    '//===================================================
    ' Name: ErrorNum
    ' Purpose:
    '   m_Error_Num - Error return from Card
    ' Card Error
    '     0 - No Error
    '//===================================================

    Public Property ErrorNum() As UInt32
        Get
            Return m_Error_Num
        End Get
        Set(value As UInt32)
            ' When read new Error write, put in Error log
            m_Error_Num = value
            ' Logs only when the code changes. A repeated code is written once, 0 clears the
            ' old code, and 107 and 108 are never logged. The sequence 4, 0, 4 logs twice.
            If m_Error_Num <> m_OldError_Num And m_Error_Num <> 0 And m_Error_Num <> 107 And m_Error_Num <> 108 Then
                ' With no card nothing is logged, yet the code is still kept as the old code
                ' on the next line.
                If Not (card Is Nothing) Then
                    AddToErrorLog(ErrorNum.ToString(), card.ErrorInfo)
                End If
            End If
            m_OldError_Num = m_Error_Num
        End Set
    End Property

End Class
