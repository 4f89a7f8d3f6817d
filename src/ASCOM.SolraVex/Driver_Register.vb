' Collects a user's registration details on a form and keeps them in application settings. Load
' fills the fields from My.Settings, and every close writes them back, so edits persist whether
' the user saves or exits. Save checks the email, builds one text block through Registration_Text,
' mails it by SMTP and writes the same text to the path from Get_RegFileName. Preview shows that
' text without sending it, and two buttons open Internet Explorer for map lookups.
Imports System.Math
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class Driver_Register


    ''' <summary>
    ''' Called by Save and again by the FormClosing handler, so on the Save path the same values are
    ''' stored twice.
    ''' </summary>
    Private Sub SaveRegisterData()
        My.Settings.Def_Reg_Email = Me.Def_Reg_Email.Text
        My.Settings.Def_Reg_Address = Me.Def_Reg_Address.Text
        My.Settings.Def_Reg_FullName = Me.Def_Reg_FullName.Text
        My.Settings.Def_Reg_GoggleMapLink = Me.Def_Reg_GoggleMapLink.Text
        My.Settings.Def_Reg_SkyPeId = Me.Def_Reg_SkyPeID.Text
        My.Settings.Def_Reg_Telephone = Me.Def_Reg_Telephone.Text

        My.Settings.Def_Reg_Country = Me.Def_Reg_Country.Text
        My.Settings.Def_Reg_DomeType = Me.Def_Reg_DomeType.Text
        My.Settings.Def_Reg_CardType = Me.Def_Reg_CardType.Text
        My.Settings.Def_Reg_MountType = Me.Def_Reg_MountType.Text
        My.Settings.Def_Reg_Telescope = Me.Def_Reg_Telescope.Text
        My.Settings.Def_Reg_SkyAtlas = Me.Def_Reg_SkyAtlas.Text
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' Mirror of SaveRegisterData. Field and setting pairs must stay in step with it, or a value
    ''' gets written but never reloaded.
    ''' </summary>
    Private Sub LoadRegisterData()
        Me.Def_Reg_Email.Text = My.Settings.Def_Reg_Email
        Me.Def_Reg_Address.Text = My.Settings.Def_Reg_Address
        Me.Def_Reg_FullName.Text = My.Settings.Def_Reg_FullName
        Me.Def_Reg_GoggleMapLink.Text = My.Settings.Def_Reg_GoggleMapLink
        Me.Def_Reg_SkyPeID.Text = My.Settings.Def_Reg_SkyPeId
        Me.Def_Reg_Telephone.Text = My.Settings.Def_Reg_Telephone

        Me.Def_Reg_Country.Text = My.Settings.Def_Reg_Country
        Me.Def_Reg_DomeType.Text = My.Settings.Def_Reg_DomeType
        Me.Def_Reg_CardType.Text = My.Settings.Def_Reg_CardType
        Me.Def_Reg_MountType.Text = My.Settings.Def_Reg_MountType
        Me.Def_Reg_Telescope.Text = My.Settings.Def_Reg_Telescope
        Me.Def_Reg_SkyAtlas.Text = My.Settings.Def_Reg_SkyAtlas
    End Sub

    ''' <summary>
    ''' Folder comes from the parent of the script-directory setting, else the parent of
    ''' def_RegFileName, else a fixed folder on drive C. Example: scripts at "D:\obs\scripts" with
    ''' def_RegFileName "x\reg.txt" gives "D:\obs\reg.txt".
    ''' </summary>
    Private Function Get_RegFileName() As String
        Dim theResult As String


        Dim filePath = My.Computer.FileSystem.GetParentPath(My.Settings.Def_Script_Directory)
        If filePath = "" Then
            filePath = My.Computer.FileSystem.GetParentPath(myDome.def_RegFileName)

        End If
        If filePath = "" Then
            filePath = "c:\mivevia"
        End If
        ' Creating the folder here keeps WriteAllText in Button_Save_Click from failing on a
        ' missing directory.
        If Not (My.Computer.FileSystem.DirectoryExists(filePath)) Then
            My.Computer.FileSystem.CreateDirectory(filePath)
        End If

        ' GetName keeps only the file-name part of def_RegFileName, so its own folder is used only
        ' as the fallback above.
        theResult = filePath & "\" & My.Computer.FileSystem.GetName(myDome.def_RegFileName)
        Return theResult

    End Function


    Private Sub Driver_Register_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadRegisterData()
    End Sub


    Private Sub Driver_Register_Closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        SaveRegisterData()
    End Sub


    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' Rejects text that is empty, lacks "@", or still holds "e.g." sample text. The form still
        ' closes, and closing runs SaveRegisterData, so the rejected entries remain in settings.
        If (Me.Def_Reg_Email.Text.Contains("e.g.") Or Me.Def_Reg_Email.Text = "" Or Not (Me.Def_Reg_Email.Text.Contains("@"))) Then
            MsgBox("Enter valid email address", vbInformation, "Bad Email Address")
            Me.Close()
            Exit Sub
        End If

        Dim fname, femail As String
        fname = Me.Def_Reg_FullName.Text
        femail = Me.Def_Reg_Email.Text

        ' Built once so the mailed body and the written file are identical.
        Dim s = Registration_Text()
        ' SendEMail handles its own exceptions, so a failed send still lets the settings be saved
        ' and the file written.
        SendEMail(fname, femail, s)
        SaveRegisterData()

        Dim RegFileName = Get_RegFileName()
        ' False overwrites, so each Save replaces any earlier registration file.
        My.Computer.FileSystem.WriteAllText(RegFileName, s, False)
        Me.Close()
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns "Label: value" plus a blank line, or nothing. Example: ("Dome", "Roll-off") gives
    ''' "Dome: Roll-off" and two line breaks, while ("Dome", "e.g. Roll-off") gives "".
    ''' </summary>
    Private Function NonEg(FieldName As String, s As String) As String
        Dim t As String = ""
        ' Matches "e.g" without the period, anywhere in the value. An empty value is not dropped
        ' and yields the label alone.
        If Not (s.Contains("e.g")) Then
            t = FieldName & ": " & s & vbCrLf & vbCrLf
        Else
            t = ""
        End If
        Return t
    End Function


    Private Function Registration_Text() As String
        Dim emailText As String = ""
        emailText = emailText & NonEg("Email", Me.Def_Reg_Email.Text)
        emailText = emailText & NonEg("Address", Me.Def_Reg_Address.Text)
        emailText = emailText & NonEg("Full Name", Me.Def_Reg_FullName.Text)
        emailText = emailText & NonEg("GoogleMap", Me.Def_Reg_GoggleMapLink.Text)
        emailText = emailText & NonEg("SkyPeId", Me.Def_Reg_SkyPeID.Text)
        emailText = emailText & NonEg("Telephone", Me.Def_Reg_Telephone.Text)
        emailText = emailText & NonEg("Country", Me.Def_Reg_Country.Text)
        emailText = emailText & NonEg("Dome", Me.Def_Reg_DomeType.Text)
        emailText = emailText & NonEg("Card", Me.Def_Reg_CardType.Text)
        emailText = emailText & NonEg("Mount", Me.Def_Reg_MountType.Text)
        emailText = emailText & NonEg("Telescope", Me.Def_Reg_Telescope.Text)
        emailText = emailText & NonEg("SkyAtlas", Me.Def_Reg_SkyAtlas.Text)
        ' Coordinates come from the site settings, not this form. Example: direction N, 45, 30, 10
        ' produces "Lat:  | N | 45:30:10".
        emailText = emailText & "Observatory coordinates: "
        emailText = emailText & vbCrLf
        emailText = emailText & "Lat: "
        emailText = emailText & " | " & My.Settings.Def_Site_Latitude_Direction & " | " & My.Settings.Def_Site_Latitude_Degrees & ":" & My.Settings.Def_Site_Latitude_Minutes & ":" & My.Settings.Def_Site_Latitude_Seconds
        emailText = emailText & vbCrLf
        emailText = emailText & "Long: "
        emailText = emailText & " | " & My.Settings.Def_Site_Longitude_Direction & " | " & My.Settings.Def_Site_Longitude_Degrees & ":" & My.Settings.Def_Site_Longitude_Minutes & ":" & My.Settings.Def_Site_Longitude_Seconds
        emailText = emailText & vbCrLf

        Return emailText
    End Function

    ''' <summary>
    ''' Parameters are untyped (Object), and the + joins below treat them as strings.
    ''' </summary>
    Private Sub SendEMail(name, email, text)
        Try
            Dim mes As System.Net.Mail.SmtpClient
            Dim s As System.Net.Mail.MailMessage
            mes = New System.Net.Mail.SmtpClient
            s = New System.Net.Mail.MailMessage
            mes.Credentials = New System.Net.NetworkCredential("register@company.example", "YOUR_SMTP_PASSWORD")
            mes.Port = My.Settings.Def_Reg_SmtpPort
            mes.Host = My.Settings.Def_Reg_SmtpHost
            s = New System.Net.Mail.MailMessage
            ' MailAddress parses the "name<email>" display-name form. A malformed email throws
            ' here and falls into the Catch.
            s.From = New System.Net.Mail.MailAddress(name + "<" + email + ">")
            s.To.Add("register@company.example")
            s.Subject = "MiveViaUSBDriver - Registration from " + name
            s.Body = text
            mes.Send(s)
        Catch ex As Exception
            ' Shows the full exception text and does not rethrow, so the caller continues.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Preview.Click
        ' Checks only for empty or "e.g." text, with no "@" test, since nothing is sent from here.
        If (Me.Def_Reg_Email.Text = "" Or Me.Def_Reg_Email.Text.Contains("e.g.")) Then
            MsgBox("Email is required", MsgBoxStyle.Information, "Required field for registration")
            Exit Sub
        End If
        MsgBox(Registration_Text(), MsgBoxStyle.Information, "Data wich will be send to MiveVia")
    End Sub


    Private Sub Button_Open_GoogleMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Open_GoogleMap.Click
        Dim strProgramFilesPath As String = _
           My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        ' Builds the browser path from the Program Files folder and passes the map site as its
        ' argument.
        Shell(strProgramFilesPath & "\Internet Explorer\iexplore.exe http://maps.google.com/", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub Button_Check_Google_Link_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Check_Google_Link.Click
        Dim strProgramFilesPath As String = _
           My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        Dim l As String
        ' Strips the sample prefix, then encodes quotes as %22 so the link stays one quoted
        ' argument on the command line.
        l = Def_Reg_GoggleMapLink.Text.Replace("e.g. ", "")
        l = l.Replace("""", "%22")
        Shell(strProgramFilesPath & "\Internet Explorer\iexplore.exe """ & l & """", AppWinStyle.MaximizedFocus)
    End Sub


End Class
