' Validates the dome rotation-limit settings typed into this configuration form and flags the
' settings as changed. DefUpdated only sets zn_DefUpdated. Validate_Limits reads the From, To, max
' derotate angle and home position boxes and runs its checks in a fixed order, so each check sees
' values already zeroed by earlier ones. Any value that breaks a rule is reset to 0, a message box
' explains why, zn_DefUpdated is set, and every value is written back to its box at the end.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The event-handler signature lets this be attached to control change events.
    ''' </summary>
    Private Sub DefUpdated(ByVal sender As Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub Validate_Limits()
        Dim vr_ror_from, vr_ror_to, vr_homepos, vr_max_rotate_angle, width As Integer

        ' CInt throws on non-numeric text and rounds fractional text, so each box must hold a
        ' number.
        vr_ror_from = CInt(Def_Rotate_Range_From.Text)
        vr_ror_to = CInt(Def_Rotate_Range_To.Text)
        vr_max_rotate_angle = CInt(Def_Max_Derotate_Angle.Text)
        vr_homepos = CInt(Def_DomeHomePosition.Text)

        Dim swap As Integer

        Dim ErrMsg As String = ""
        width = 0
        ErrMsg = ""

        'control values for rotate_range_from, rotate_range_to, max_derotate_angle and home sensor position
        If vr_ror_from < 0 Or vr_ror_to < 0 Or vr_max_rotate_angle < 0 Then 'must be >0
            vr_ror_from = 0
            vr_ror_to = 0
            vr_max_rotate_angle = 0
            zn_DefUpdated = True
            MsgBox("Rotate limits value must be positive (>0)")
        End If

        If (vr_ror_from <> 0 Or vr_ror_to <> 0) And vr_max_rotate_angle <> 0 Then   'do not use From-To limits with Max Rotate Angle at the same time
            vr_ror_from = 0
            vr_ror_to = 0
            vr_max_rotate_angle = 0
            zn_DefUpdated = True
            MsgBox("Do not use From-To limits with Max Rotate Angle at the same time")
        End If

        ' From greater than To means the range wraps through 0, and width here is From - To, so
        ' 200/100 gives 100.
        If vr_ror_from > vr_ror_to Then
            width = vr_ror_from - vr_ror_to
            ErrMsg = "From=" & vr_ror_from & " To=" & vr_ror_to & " Out Of Limits Width=" & width
            ' Only a From in 270..360 with a To in 0..90 is swapped, e.g. 300/60 becomes 60/300.
            ' The block below then recomputes width as 120.
            If myDome.InRange(270, 360, vr_ror_from) And myDome.InRange(0, 90, vr_ror_to) Then 'a little bad values
                swap = vr_ror_from : vr_ror_from = vr_ror_to : vr_ror_to = swap 'swap From-To limits
                zn_DefUpdated = True
                MsgBox("I change order for From-To limits")
            End If
        End If


        If vr_homepos < 0 Then 'must be >0
            vr_homepos = 0
            zn_DefUpdated = True
            MsgBox("HomeSensor position value must be positive (>0)")
        End If

        ' Here width is the arc outside the range, so 10/350 gives 360 - 340 = 20, and the home
        ' position must lie inside From..To as myDome.InRange judges it.
        If vr_ror_from < vr_ror_to Then
            width = 360 - (vr_ror_to - vr_ror_from)
            ErrMsg = "From=" & vr_ror_from & " To=" & vr_ror_to & " Out Of Limits Width=" & width
            If Not myDome.InRange(vr_ror_from, vr_ror_to, vr_homepos) Then
                vr_ror_from = 0
                vr_ror_to = 0
                vr_max_rotate_angle = 0
                vr_homepos = 0
                zn_DefUpdated = True
                MsgBox("HomeSensor position value must be in From-To Range")
            End If
        End If

        ' A wrapped range accepts the home position in either arc, 0..To or From..360.
        If vr_ror_from > vr_ror_to Then
            If Not (myDome.InRange(0, vr_ror_to, vr_homepos) Or myDome.InRange(vr_ror_from, 360, vr_homepos)) Then
                vr_ror_from = 0
                vr_ror_to = 0
                vr_max_rotate_angle = 0
                vr_homepos = 0
                zn_DefUpdated = True
                MsgBox("HomeSensor position value must be in From-To Range")
            End If
        End If


        ' Width stays 0 when From equals To, including both zero, which skips this rule. With
        ' Def_CounterScale 1.5, a width under 15 is rejected.
        If width <> 0 Then
            If width < 10 * My.Settings.Def_CounterScale Then  'must be bigger than 10 x 'Az Counter Scale'
                vr_ror_from = 0
                vr_ror_to = 0
                zn_DefUpdated = True
                MsgBox("Value of out of limits width must be bigger than 10 x 'Az Counter Scale'" & vbCrLf & "Now You have: " & ErrMsg)
            End If
        End If

        If Dome_TopLevel_Command.MiveViaUSB_cardExists_Top(myDome.card) Then
            If vr_max_rotate_angle > 0 Then
                ' The sign is ignored, so a counter of -40 with scale 1 exceeds a 30 limit. CDbl
                ' throws if the label text is not numeric.
                If Math.Abs(CDbl(Label_Def_Counter_Rotate.Text) * My.Settings.Def_CounterScale) > vr_max_rotate_angle Then
                    vr_max_rotate_angle = 0
                    zn_DefUpdated = True
                    MsgBox("Max Rotate Angle value must be smaler then 'Derotate Angle' - look at Dome Radar." & _
                           vbCrLf & "Please derotate dome first or press 'Reset Dome Derotate Counter' button.")
                End If
            End If
        End If

        ' Writing back makes the boxes show the corrected values rather than what was typed.
        Def_Rotate_Range_From.Text = CStr(vr_ror_from)
        Def_Rotate_Range_To.Text = CStr(vr_ror_to)
        Def_Max_Derotate_Angle.Text = CStr(vr_max_rotate_angle)
        Def_DomeHomePosition.Text = CStr(vr_homepos)
    End Sub

End Class
