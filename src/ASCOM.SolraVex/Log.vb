''' <summary>
''' Keeps the driver's plain-text logs: AddToLog appends an event line to the program log and
''' replaces a one-snapshot status file, while AddToASCOMLog appends command lines to a separate
''' log. Each of these two writers returns at once when the Def_Log_Enable setting is off. Before a
''' name is used, GetLogFileName turns it into a path whose folder exists. Before each append,
''' TruncateLog rolls an oversized file aside. The shared fields cache resolved names across calls,
''' so each one is worked out only on first use.
''' </summary>
Public Class Log

    ''' <summary>
    ''' Resolved program log path, cached by AddToLog on first use. Empty means not yet resolved, so
    ''' a later change to the Def_Log_FileName setting is not seen until this is cleared.
    ''' </summary>
    Public Shared m_LogFilename_Program = ""
    Public Shared m_LogFileName_Ascom = ""
    ''' <summary>
    ''' Resolved path of the status snapshot file. AddToLog resolves and caches it in the same way
    ''' as the program log path.
    ''' </summary>
    Public Shared m_LogFileName_CurrentStatus = ""

    '/// <summary>
    '/// Define events what write in log file.
    '/// </summary>
    Enum TLogEntryType As Byte
        ''' <summary>
        ''' Stored as Byte, and the numbers have gaps (7–10 and 18–19). Each member has its own
        ''' label in AddToLog, so "Unknown Command" appears only for a number outside this list.
        ''' </summary>
        ProgramStart = 0
        ProgramEnd = 1
        DomeError = 2
        Shutter_1_Open = 3
        Shutter_1_Close = 4
        ShutterStop = 5
        ShutterAction = 6
        DomeRotateCW = 11
        DomeRotateCCW = 12
        DomeStop = 13
        DomeGoTo = 14
        DomeScopeSync = 15
        DomeWindSync = 16
        DomeAction = 17
        SwichTelescopeOn = 20
        SwichTelescopeOff = 21
        SwichCCDOn = 22
        SwichCCDOff = 23
        SwichLightOn = 24
        SwichLightOff = 25
        SwichFanOn = 26
        SwichFanOff = 27
        Param_CardType = 28
        SwichRel1On = 29
        SwichRel1Off = 30
        SwichRel2On = 31
        SwichRel2Off = 32
        SwichRel3On = 33
        SwichRel3Off = 34
        SwichRel4On = 35
        SwichRel4Off = 36
        Shutter_2_Open = 37
        Shutter_2_Close = 38

    End Enum

    Public Shared Function GetCurrentStatusLogFileName() As String
        Dim FileDir As String
        Dim FileName As String

        ' Puts the status file in the same folder as the resolved program log. For example,
        ' C:\Obs\Dome.log gives C:\Obs\ plus the file-name part of
        ' DefaultProgramLogCurrentStatusFileName.
        FileDir = My.Computer.FileSystem.GetParentPath(GetLogFileName(My.Settings.Def_Log_FileName, DefaultProgramLogFileName))
        FileName = FileDir & "\" & My.Computer.FileSystem.GetName(DefaultProgramLogCurrentStatusFileName)
        Return FileName

    End Function
    '//===================================================
    ' Name: CreateLog
    ' Param:
    '   ByVal logFileName as string        - Log file name
    ' Purpose:
    '   Create log file
    '//===================================================
    Public Shared Function CreateLog(ByVal logFileName)
        ' Declared as Object and returned untyped. It becomes True only when the file did not
        ' exist and the first line was written. An existing file, or any exception, which is
        ' swallowed below, leaves it False.
        Dim Ret As Object = False

        Try
            If Not My.Computer.FileSystem.FileExists(logFileName) Then
                My.Computer.FileSystem.WriteAllText(logFileName, "'Log Create" & vbCrLf, False)
                Ret = True
            End If
        Catch ex As Exception

        End Try

        Return Ret

    End Function

    '//===================================================
    ' Name: TruncateLog
    ' Param:
    '    ByVal logFileName as string        - Log file name
    ' Purpose:
    '   Remove the old Log of Max size
    '//===================================================
    Public Shared Sub TruncateLog(ByVal logFileName As String)

        Dim fileSize As Long
        Dim FileDir As String

        If (My.Computer.FileSystem.FileExists(logFileName)) Then
            'Truncate
            fileSize = My.Computer.FileSystem.GetFileInfo(logFileName).Length
            ' The setting is in kilobytes, so a setting of 500 gives a limit of 512000 bytes. A
            ' file of exactly that size is kept, because the test below is strictly greater.
            Dim MaxFileSize As Integer = My.Settings.Def_Log_Max_File_Size * 1024 ' Is by define in Kb
            If fileSize > MaxFileSize Then
                ' Remove oldest file if exist
                FileDir = My.Computer.FileSystem.GetParentPath(logFileName)
                ' The rolled file keeps its name with an "Old_" prefix in the same folder. Only
                ' one generation is kept, so each roll discards the previous Old_ file.
                Dim Trancate As String = "Old_" & My.Computer.FileSystem.GetName(logFileName)
                Dim oldLogFileName As String = FileDir & "\" & Trancate
                If My.Computer.FileSystem.FileExists(oldLogFileName) Then
                    ' The delete has to come first because FileSystem.RenameFile throws when a
                    ' file with the target name already exists. After the rename, the next append
                    ' with WriteAllText creates a fresh log.
                    My.Computer.FileSystem.DeleteFile(oldLogFileName)
                End If

                ' Rename Log file in Old
                My.Computer.FileSystem.RenameFile(logFileName, Trancate)
            End If
        End If

    End Sub


    Public Shared Function AddToASCOMLog(ByVal Mode As String, ByVal AscomCommand As String, ByVal AscomCommandValue As String) As Byte
        Dim LogEntry As String = ""
        Dim LogFileName As String
        Dim ret As Byte = 0
        If Not My.Settings.Def_Log_Enable Then
            Return ret
        End If

        LogFileName = My.Settings.Def_Log_FileName_ASCOM
        ' Unlike the program log, this name is not cached. It is resolved from the setting on
        ' every call, so a changed setting takes effect on the next entry.
        LogFileName = GetLogFileName(LogFileName, DefaultProgramLogASCOMFileName)
        TruncateLog(LogFileName)
        ' A line reads as timestamp; Mode; AscomCommand; value. This matches the semicolon layout
        ' of the program log.
        LogEntry = Now & "; " & Mode & "; " & AscomCommand & "; " & AscomCommandValue & vbCrLf
        My.Computer.FileSystem.WriteAllText(LogFileName, LogEntry, True)

        ' The result is 1 after a write, and 0 when logging is disabled.
        Return 1

    End Function
    '//===================================================
    ' Name: AddToLog
    ' Param:
    ' Purpose:
    '   Write information to log
    '//===================================================
    Public Shared Function AddToLog(ByVal EntryType As TLogEntryType, ByVal DomeAzCounter As Int64, ByVal LogEntry As String) As Byte

        Dim ret As Byte = 0

        If Not My.Settings.Def_Log_Enable Then
            Return ret
        End If

        Dim LogFileName As String
        Dim EntryText As String = "Unknown Command"
        Dim tempstr As String

        LogFileName = My.Settings.Def_Log_FileName

        ' Read New Entry
        If (m_LogFilename_Program = "") Then
            ' Name is not selected, Verify if file is present
            m_LogFilename_Program = GetLogFileName(LogFileName, DefaultProgramLogFileName)
        End If
        ' From here on, the cached path is used rather than the setting read above.
        LogFileName = m_LogFilename_Program
        ' Before to write test if file is to large
        TruncateLog(LogFileName)

        ' Write line in Log

        Select Case EntryType
            Case TLogEntryType.ProgramStart
                EntryText = "Program Start"
            Case TLogEntryType.ProgramEnd
                EntryText = "Program End"
            Case TLogEntryType.DomeError
                EntryText = "DomeError"
            Case TLogEntryType.DomeRotateCCW
                EntryText = "RotateCCW"
            Case TLogEntryType.DomeRotateCW
                EntryText = "RotateCW"
            Case TLogEntryType.DomeGoTo
                EntryText = "DomeGoTo"
            Case TLogEntryType.DomeStop
                EntryText = "DomeStop"
            Case TLogEntryType.DomeScopeSync
                EntryText = "DomeScopeSync"
            Case TLogEntryType.DomeWindSync
                EntryText = "DomeWindSync"
            Case TLogEntryType.DomeAction
                EntryText = "DomeAction"
            Case TLogEntryType.ShutterStop
                EntryText = "ShutterStop"
            Case TLogEntryType.Shutter_1_Open
                EntryText = "Shutter_1_Open"
            Case TLogEntryType.Shutter_1_Close
                EntryText = "Shutter_1_Close"
            Case TLogEntryType.ShutterAction
                EntryText = "ShutterAction"

            Case TLogEntryType.SwichTelescopeOn
                EntryText = "TelescopeOn"
            Case TLogEntryType.SwichTelescopeOff
                EntryText = "TelescopeOff"

            Case TLogEntryType.SwichCCDOn
                EntryText = "CCDOn"
            Case TLogEntryType.SwichCCDOff
                EntryText = "CCDOff"

            Case TLogEntryType.SwichFanOn
                EntryText = "FanOn"
            Case TLogEntryType.SwichFanOff
                EntryText = "FanOff"

            Case TLogEntryType.SwichLightOn
                EntryText = "LightOn"
            Case TLogEntryType.SwichLightOff
                EntryText = "LightOff"

            Case TLogEntryType.Param_CardType
                EntryText = "IoCardTyp"

            Case TLogEntryType.SwichRel1On
                EntryText = "Rel1On"
            Case TLogEntryType.SwichRel1Off
                EntryText = "Rel1Off"
            Case TLogEntryType.SwichRel2On
                EntryText = "Rel2On"
            Case TLogEntryType.SwichRel2Off
                EntryText = "Rel2Off"
            Case TLogEntryType.SwichRel3On
                EntryText = "Rel3On"
            Case TLogEntryType.SwichRel3Off
                EntryText = "Rel3Off"
            Case TLogEntryType.SwichRel4On
                EntryText = "Rel4On"
            Case TLogEntryType.SwichRel4Off
                EntryText = "Rel4Off"

            Case TLogEntryType.Shutter_2_Open
                EntryText = "Shutter_2_Open"
            Case TLogEntryType.Shutter_2_Close
                EntryText = "Shutter_2_Close"

        End Select
        ' The LogEntry parameter is reused as the output buffer. For example, DomeGoTo with
        ' counter 1200 and text "to 90" gives "<time>; DomeGoTo; to 90;  DomeAz=1200; ScopeAlt: …;
        ' ScopeAz: …".
        LogEntry = Now & "; " & EntryText & "; " & LogEntry & ";  DomeAz=" & DomeAzCounter
        LogEntry = LogEntry & "; ScopeAlt: " & ScopeAltTxt & "; ScopeAz: " & ScopeAzTxt
        LogEntry = LogEntry & vbCrLf
        My.Computer.FileSystem.WriteAllText(LogFileName, LogEntry, True)


        ' Write to log Current status of Dome and Shutter
        tempstr = ""
        If (m_LogFileName_CurrentStatus = "") Then
            ' Name is not selected, Verify if file is present
            tempstr = GetCurrentStatusLogFileName()
            ' GetCurrentStatusLogFileName already returns a path in an existing folder, so
            ' GetLogFileName normally hands it back unchanged. It only moves the file if that
            ' folder has disappeared.
            m_LogFileName_CurrentStatus = GetLogFileName(tempstr, DefaultProgramLogCurrentStatusFileName)
        End If
        tempstr = m_LogFileName_CurrentStatus
        Try
            ' When card is Nothing, LogEntry still holds the program log line built above. In that
            ' case the status file receives a copy of that event line instead of a status
            ' snapshot.
            If (Not (card Is Nothing)) Then
                ' Reads shutter, azimuth and home-sensor state through card and myDome. Any
                ' exception while building this line replaces the whole entry with the short
                ' message in the Catch, which has no line break.
                LogEntry = Now & "; DomeAction: " & GetDomeActionTxt() & "; Shutter State: " & card.ShutterStateTxt & "; DomeAz:" & myDome.DomeAz.ToString & "; DomeAzCounter: " & DomeAzCounter.ToString & "; HomeSensorStatus: " & myDome.GetDomeAtHome.ToString
                LogEntry = LogEntry & "; ScopeAlt: " & ScopeAltTxt & "; ScopeAz: " & ScopeAzTxt
            End If
        Catch ex As Exception
            ' occurs when dome not connected
            LogEntry = Now & "; Dome is not connected"
        End Try
        ' Append is False, so the file is overwritten each time and holds only the latest state,
        ' unlike the growing program log. This write is outside the Try, so a failure here reaches
        ' the caller.
        My.Computer.FileSystem.WriteAllText(tempstr, LogEntry, False)

        Return ret

    End Function

    ''' <summary>
    ''' Returns Object. An empty name takes the default. A name is returned unchanged only if
    ''' it has a folder part and that folder exists. Otherwise its file name is moved to the parent
    ''' of the current directory, or to "c:" when that parent comes back empty. For example,
    ''' current directory C:\Obs\Bin and D:\Logs\Dome.log with no D:\Logs give C:\Obs\Dome.log.
    ''' </summary>
    Public Shared Function GetLogFileName(ByVal LogFileName As String, ByVal DefaultFileName As String)
        Dim tmpstr As String
        Dim tmpDir As String

        Try
            ' Name is not selected, use default name
            If (LogFileName = "") Then
                LogFileName = DefaultFileName
            End If
            ' Name is select, Verify if directory of log is present
            tmpstr = My.Computer.FileSystem.GetParentPath(LogFileName)
            ' AndAlso skips DirectoryExists when the name has no folder part. A bare name such as
            ' "Dome.log" therefore always falls through to the relocation below.
            If tmpstr <> "" AndAlso My.Computer.FileSystem.DirectoryExists(tmpstr) Then
                GetLogFileName = LogFileName    'Name return ok
                Exit Function
            End If

            tmpDir = My.Computer.FileSystem.CurrentDirectory
            tmpstr = My.Computer.FileSystem.GetParentPath(tmpDir)
            ' Rename for new dir
            If tmpstr = "" Then
                tmpstr = "c:" ' Default Directory
            End If
            ' Only the file-name part survives the move. Any folder given in the setting, or in
            ' the default, is dropped.
            LogFileName = My.Computer.FileSystem.GetName(LogFileName)
            LogFileName = tmpstr & "\" & LogFileName
            GetLogFileName = LogFileName
        Catch ex As Exception
            ' Any exception while resolving gives the root of drive C plus the default name as
            ' given. If that default itself contains a folder, the result keeps that folder.
            GetLogFileName = "c:\" & DefaultFileName
        End Try
    End Function

End Class
