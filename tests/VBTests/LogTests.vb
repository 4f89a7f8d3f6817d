Imports ASCOM.SolraVex

''' <summary>The program log and the ASCOM log, written as the driver works and rotated by size.</summary>
Public Class LogTests

    ''' <summary>
    ''' Read from the settings on every use, so each test opens whichever file the driver is
    ''' currently set to write.
    ''' </summary>
    Private ReadOnly Property ProgramLog As String
        Get
            Return Settings.Def_Log_FileName
        End Get
    End Property

    Private ReadOnly Property AscomLog As String
        Get
            Return Settings.Def_Log_FileName_ASCOM
        End Get
    End Property

    ''' <summary>
    ''' The rotated copy sits in the same folder with Old_ put before the file name, so
    ''' Logs\Dome.log gives Logs\Old_Dome.log.
    ''' </summary>
    Private Shared Function OldOf(ByVal name As String) As String
        Return Path.Combine(Path.GetDirectoryName(name), "Old_" & Path.GetFileName(name))
    End Function

    ''' <summary>A relay switched on the main window and an ASCOM call, each logged once.</summary>
    Private Sub LogSomething()
        ' Relay8 is switched on and straight back off, so it ends as it began; the tests expect a
        ' FanOn line in the program log from it.
        Dim m As MiveViaMain = myDome.MiveViaMainForm
        m.Relay8.Checked = True
        m.Relay8.Checked = False
        ' The value is never used, because reading the property is what adds a GET line to the
        ' ASCOM log.
        Dim az As Double = Dome.Azimuth
    End Sub

    <Fact>
    Public Sub ProgramAndAscomLogsAreWrittenAndRotated()
        Connect()
        UI(Sub()
               Dim size As Integer = Settings.Def_Log_Max_File_Size
               Try
                   ' Starting from unchecked makes the Checked = True in LogSomething a real
                   ' change, so the relay event fires and is logged.
                   myDome.MiveViaMainForm.Relay8.Checked = False
                   ' Line counts taken beforehand let Skip pick out just the lines this call adds
                   ' to each log.
                   Dim before As Integer = File.ReadAllLines(ProgramLog).Length
                   Dim beforeAscom As Integer = File.ReadAllLines(AscomLog).Length
                   LogSomething()
                   Assert.Contains("; FanOn; ", File.ReadAllLines(ProgramLog).Skip(before).First)
                   Assert.Contains("; GET; Azimuth; ", File.ReadAllLines(AscomLog).Skip(beforeAscom).Last)
                   ' A log not written yet stays where it is set while its folder exists.
                   Assert.Equal(Path.Combine(Dir, "New.log"), Log.GetLogFileName(Path.Combine(Dir, "New.log"), "Dome.log"))

                   ' At one KB, each 1100-character line below takes its log past 1024 bytes, so
                   ' the next write moves the file to its Old_ copy and starts a fresh log.
                   Settings.Def_Log_Max_File_Size = 1
                   File.AppendAllText(ProgramLog, New String("p"c, 1100) & vbCrLf)
                   File.AppendAllText(AscomLog, New String("a"c, 1100) & vbCrLf)
                   LogSomething()
                   Assert.Contains(New String("p"c, 1100), File.ReadAllText(OldOf(ProgramLog)))
                   Assert.Contains(New String("a"c, 1100), File.ReadAllText(OldOf(AscomLog)))
                   Assert.Contains("FanOn", File.ReadAllText(ProgramLog))
                   Assert.Contains("Azimuth", File.ReadAllText(AscomLog))
               Finally
                   Settings.Def_Log_Max_File_Size = size
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' The limit is in KB; only one old generation is kept, so a second rotation replaces it; with
    ''' logging off nothing is written.
    ''' </summary>
    <Fact>
    Public Sub RotationCountsKilobytesAndKeepsOneOldLog()
        Connect()
        UI(Sub()
               Dim size As Integer = Settings.Def_Log_Max_File_Size
               Try
                   ' Two KB is 2048 bytes and 1500 characters stay under it, so the next write
                   ' just appends and the file still begins with the 1s.
                   Settings.Def_Log_Max_File_Size = 2
                   File.WriteAllText(ProgramLog, New String("1"c, 1500))
                   LogSomething()
                   Assert.StartsWith("11111", File.ReadAllText(ProgramLog))

                   File.WriteAllText(OldOf(ProgramLog), "older")
                   ' 1000 more characters make 2500 bytes, over the limit, so this rotation
                   ' replaces the planted older file with the file of 1s.
                   File.AppendAllText(ProgramLog, New String("2"c, 1000))
                   LogSomething()
                   Assert.StartsWith("11111", File.ReadAllText(OldOf(ProgramLog)))
                   Assert.DoesNotContain("11111", File.ReadAllText(ProgramLog))

                   ' With logging off, both files must come out unchanged.
                   Settings.Def_Log_Enable = False
                   Dim program As String = File.ReadAllText(ProgramLog)
                   Dim ascom As String = File.ReadAllText(AscomLog)
                   LogSomething()
                   Assert.Equal(program, File.ReadAllText(ProgramLog))
                   Assert.Equal(ascom, File.ReadAllText(AscomLog))
               Finally
                   Settings.Def_Log_Max_File_Size = size
                   Settings.Def_Log_Enable = True
               End Try
           End Sub)
        Assert.Empty(Messages)
    End Sub

End Class
