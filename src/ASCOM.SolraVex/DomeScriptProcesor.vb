''' <summary>
''' Runs dome scripts: a text file with one command and up to two space-separated parameters per
''' line is parsed into TScriptLine entries in m_Script, which are then executed in order. RunScript
''' ties the steps together: it checks that the file exists and is non-empty, clears m_Script, loads
''' the file and processes it. Each command calls one dome action, and after every line the
''' processor calls WaitForDomeStop_Top before starting the next.
''' </summary>
Public Class DomeScriptProcesor
    Structure TScriptLine
        Dim ScriptCommand As String
        Dim CommandParam1 As String
        Dim CommandParam2 As String
    End Structure
    Public m_Script As New List(Of TScriptLine)

    Private m_ScriptFileName As String = ""
    Public Property ScriptFileName() As String
        Get
            Return m_ScriptFileName
        End Get
        Set(ByVal Value As String)
            m_ScriptFileName = Value
        End Set
    End Property

    Private Function ReadNextSpaceValue(ByRef s As String) As String
        ReadNextSpaceValue = ""
        ' Splits at the first space, so 'RELAY 3 ON' gives 'RELAY', then '3', then 'ON'. A string
        ' starting with a space (p = 0) or containing none is returned whole, and an empty string
        ' gives ''.
        Dim p As Integer = s.IndexOf(" ")
        If p > 0 Then
            ReadNextSpaceValue = s.Substring(0, p)
            s = s.Substring(p + 1, Len(s) - p - 1)
        Else
            ReadNextSpaceValue = s
            s = ""
        End If


    End Function

    Public Sub ScriptLoad(ByVal FileName As String)
        ' Errors do not reach the caller; execution resumes at the statement after the one that
        ' failed.
        On Error Resume Next
        Dim sr As IO.StreamReader
        sr = My.Computer.FileSystem.OpenTextFileReader(FileName)

        If My.Computer.FileSystem.FileExists(FileName) Then

            While Not sr.EndOfStream
                Dim s As String
                s = sr.ReadLine
                Dim c As String
                Dim p1 As String
                Dim p2 As String
                Dim sl As New TScriptLine

                ' Only the first three words are kept: anything after the second parameter is
                ' dropped, and missing parameters are ''.
                c = ReadNextSpaceValue(s)
                p1 = ReadNextSpaceValue(s)
                p2 = ReadNextSpaceValue(s)

                sl.ScriptCommand = c
                sl.CommandParam1 = p1
                sl.CommandParam2 = p2


                ' Lines are appended, so callers must clear m_Script first, as RunScript does.
                m_Script.Add(sl)
                sl = Nothing

            End While
            sr.Close()
            sr = Nothing

        End If

    End Sub

    Public Sub ScriptCommandProcesor()
        Dim sl As TScriptLine
        For Each sl In m_Script
            ' Commands match case-insensitively; unknown commands and blank lines do nothing
            ' except the wait below.
            Select Case sl.ScriptCommand.ToUpper
                Case Is = "GOTO"
                    Dim GoToAz As Double
                    ' A non-numeric azimuth skips the GOTO without any message.
                    If Double.TryParse(sl.CommandParam1, GoToAz) Then
                        Call MyDomeGoTo_Top(GoToAz)
                    End If
                Case Is = "STOP"
                    Call MyDomeStop_Top()
                Case Is = "FINDHOME"
                    Call MyDomeHome_Top()
                Case Is = "PARK"
                    Call MyDomePark_Top()
                Case Is = "DEROTATE"
                    Call MyDomeDerotate_Top()
                Case Is = "SYNCSCOPE"
                    myDome.MyDomeSyncScope()
                Case Is = "SHUTTER"
                    MyDomeShutter_Top(sl.CommandParam1)
                Case Is = "RELAY"
                    myDome.RelayOnOff_ForScriptOperation(sl.CommandParam1, sl.CommandParam2)
                Case Is = "WAIT"
                    Dim WaitSeconds As Double
                    If Double.TryParse(sl.CommandParam1, WaitSeconds) Then
                        ' Converts seconds to milliseconds, so 'WAIT 2.5' pauses 2500.
                        myDome.Pause(WaitSeconds * 1000)
                    End If
            End Select
            ' Runs after every line, unknown ones included, so the next command starts only when
            ' this returns.
            WaitForDomeStop_Top()
        Next
    End Sub

    Public Function GetScriptFileName(ByVal ScriptName As String) As String
        ' Script 'Open' in directory D maps to 'D\Open.txt'; ScriptSave, ScriptExists and
        ' RunScript all build the path this way.
        GetScriptFileName = My.Settings.Def_Script_Directory & "\" & ScriptName & ".txt"
    End Function

    Public Sub ScriptSave(ByVal ScriptName As String, ByVal scriptText As String)

        Dim FileName As String
        FileName = GetScriptFileName(ScriptName)
        ' Overwrites any existing script of that name.
        My.Computer.FileSystem.WriteAllText(FileName, scriptText, False)

    End Sub

    Public ReadOnly Property ScriptExists(ByVal ScriptName) As Boolean
        Get
            Dim FileName As String
            FileName = GetScriptFileName(ScriptName)
            ScriptExists = False
            If My.Computer.FileSystem.FileExists(FileName) Then
                ' An empty file counts as missing, so RunScript does nothing for it.
                If My.Computer.FileSystem.GetFileInfo(FileName).Length > 0 Then
                    ScriptExists = True
                End If
            End If
        End Get
    End Property

    Public Sub RunScript(ByVal ScriptName As String)
        If Not ScriptExists(ScriptName) Then Exit Sub

        Dim FileName As String
        FileName = GetScriptFileName(ScriptName)

        ' Cleared first because ScriptLoad only appends.
        m_Script.Clear()
        Call ScriptLoad(FileName)
        ScriptCommandProcesor()
    End Sub

End Class
