''' <summary>
''' myDome, part 3: the settings in the ASCOM Profile, the driver's registration there, its
''' version and the web checks (new driver version, internet connection).
''' </summary>
Partial Module myDome

    ''' <summary>
    ''' The driver's ASCOM Profile, under the "Dome" device type.
    ''' </summary>
    Public DomeProfile As New ASCOM.Helper.Profile With {.DeviceTypeV = "Dome"}

    ''' <summary>
    ''' Filled by CheckForNewDriverVersion: the first line of the version file and the lines after it.
    ''' </summary>
    Public NewVersionFromWeb As String = ""
    Public What_New As String = ""

    ''' <summary>
    ''' Copies every My.Settings value to (selSave) or from (selLoad) the ASCOM Profile, one value
    ''' per setting name. On load an empty or missing value leaves the setting as it is.
    ''' </summary>
    Public Sub Config_Read_Write_to_Registry(ByVal sel As TReadWriteSelector)
        For Each p As System.Configuration.SettingsProperty In My.Settings.Properties
            If sel = TReadWriteSelector.selSave Then
                DomeProfile.WriteValue(csDriverID, p.Name, CStr(My.Settings(p.Name)))
            Else
                Dim Value As String = DomeProfile.GetValue(csDriverID, p.Name, "")
                If Value <> "" Then My.Settings(p.Name) = Convert.ChangeType(Value, p.PropertyType)
            End If
        Next
    End Sub

    Public Function AscomProfileIsRegistered() As Boolean
        Return DomeProfile.IsRegistered(csDriverID)
    End Function

    ''' <summary>
    ''' Registers (True) or removes (False) the driver in the ASCOM Profile, as the COM
    ''' registration of Dome does.
    ''' </summary>
    Public Sub MyRegUnregASCOM(ByVal bRegister As Boolean)
        If bRegister Then
            Dome.RegisterASCOM(GetType(Dome))
        Else
            Dome.UnregisterASCOM(GetType(Dome))
        End If
    End Sub

    Public Sub InstallDllAndRegister()
        MyRegUnregASCOM(True)
    End Sub

    ''' <summary>
    ''' Puts every setting back to its default value. The callers save it.
    ''' </summary>
    Public Sub RestoreMyDefaultsSettings()
        My.Settings.Reset()
    End Sub

    Public Function getVersionNumber() As String
        Return GetType(myDome).Assembly.GetName().Version.ToString()
    End Function

    ''' <summary>
    ''' Reads the version file at Def_Check_ForUpdates_Site: the newest version on the first line,
    ''' what is new in it on the lines after. True when that version is newer than this driver's.
    ''' An unreadable file or version counts as no new version.
    ''' </summary>
    Public Function CheckForNewDriverVersion() As Boolean
        Try
            Using Client As New System.Net.WebClient
                Dim Text As String = Client.DownloadString(My.Settings.Def_Check_ForUpdates_Site) & vbLf
                Dim i As Integer = Text.IndexOf(vbLf)
                NewVersionFromWeb = Text.Substring(0, i).Trim()
                What_New = Text.Substring(i + 1).Trim()
            End Using
            Return New Version(NewVersionFromWeb) > New Version(getVersionNumber())
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the site in Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck
    ''' answers.
    ''' </summary>
    Public Function IsInternetConnectionAvailable() As Boolean
        Try
            Using Client As New System.Net.WebClient
                Client.DownloadData(My.Settings.Def_CloseShutter_Automatically_On_Lost_Internet_Connection_Site_ToCheck)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
