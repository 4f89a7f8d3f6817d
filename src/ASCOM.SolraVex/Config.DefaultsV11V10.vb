' Fills the Def_ controls of the Config form with default settings, one routine per hardware
' profile. Each full restore routine first calls an _InpOut helper, which writes the card name and
' the relay and sensor role numbers. It then writes the shared defaults for dome counting,
' timings, relay and sensor names, site, telescope, logging, weather and optional inputs. It
' raises zn_DefUpdated last. RestoreDefaultsSettings_11 and RestoreDefaultsSettings_10 write
' identical shared values and differ only in which helper they call.
' RestoreDefaultsSettings_00_InpOut holds the role layout for the simulator card.
Option Strict Off
Option Explicit On

Imports ASCOM.Interface

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the v11 profile. Apart from the helper call, every assignment matches
    ''' RestoreDefaultsSettings_10, so a default changed in one routine must be changed in the other
    ''' to keep the profiles equal.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_11()
        ' The helper runs first, so the card identity and role numbers are already written even if
        ' a later line throws.
        RestoreDefaultsSettings_11_InpOut()

        Def_Card_NegHomeSensor.CheckState = System.Windows.Forms.CheckState.Checked
        ' Both battery thresholds are written as the string "11", while the other numeric defaults
        ' are written as integers; the resulting control text is the same either way.
        Def_Low_Battery_Treshold_Shutter.Text = "11"
        Def_Low_Battery_Treshold_Dome.Text = "11"
        ' With Option Strict Off, an Integer assigned to Text is converted implicitly, so (5)
        ' becomes "5" and (-16000) becomes "-16000". The parentheses only group the value.
        Def_GoToPowerFail_Counter_Max.Text = (5)

        ' The scale is derived from whatever Def_DomeAzCounterFor360 holds at call time, because
        ' these routines never set that field. The string is converted to Double and divided, so
        ' 3600 counts gives 360 / 3600 = 0.1, stored as "0.1" in the current culture's format. A
        ' text of "0" gives Infinity instead of an error, and non-numeric text throws before any
        ' later field is written.
        Def_CounterScale.Text = 360 / Def_DomeAzCounterFor360.Text
        ' The counter limits are symmetric around zero and span 32000 counts in total.
        Def_DomeAzCounter_Min.Text = (-16000)
        Def_DomeAzCounter_Max.Text = (16000)

        ' Home and park positions both default to 0, so both start at the same place.
        Def_DomeHomePosition.Text = (0)
        Def_DomeParkPosition.Text = (0)

        Def_DomeStopPause.Text = (1000)

        Def_Gem_Axis.Text = (0)

        ' These are display names only. The relay numbers each role uses come from the _InpOut
        ' helper.
        Def_Relays_Name_01.Text = "Rotation CW"
        Def_Relays_Name_02.Text = "Rotation CCW"
        Def_Relays_Name_03.Text = "Shutter Open"
        Def_Relays_Name_04.Text = "Shutter Close"
        Def_Relays_Name_05.Text = "Telescope On/Off"
        Def_Relays_Name_06.Text = "Camera On/Off"
        Def_Relays_Name_07.Text = "Light On/Off"
        Def_Relays_Name_08.Text = "Fan On/Off"
        Def_Relays_Name_09.Text = "REL1"
        Def_Relays_Name_10.Text = "REL2"
        Def_Relays_Name_11.Text = "REL3"
        Def_Relays_Name_12.Text = "REL4"
        Def_Relays_Name_13.Text = "Shutter 2 - Open"
        Def_Relays_Name_14.Text = "Shutter 2 - Close"

        ' The scope offsets all start at the origin.
        Def_Scope_X0.Text = (0)
        Def_Scope_Y0.Text = (0)
        Def_Scope_Z0.Text = (0)

        Def_TelescopePositionScanInterval.Text = (2)

        Def_SideOfPier_Use.Checked = True

        ' The names follow the same 01 to 13 order as the sensor role numbers written by the
        ' helper.
        Def_Sensor_Name_01.Text = "Az Counter"
        Def_Sensor_Name_02.Text = "Rotate CWW"
        Def_Sensor_Name_03.Text = "Dome At Home"
        Def_Sensor_Name_04.Text = "Shutter 1 Open"
        Def_Sensor_Name_05.Text = "Shutter 1 Close"
        Def_Sensor_Name_06.Text = "Shutter 2 Open"
        Def_Sensor_Name_07.Text = "Shutter 2 Close"
        Def_Sensor_Name_08.Text = "Scope At Home"
        Def_Sensor_Name_09.Text = "Rain Sensor"
        Def_Sensor_Name_10.Text = "Cloud Sensor"
        Def_Sensor_Name_11.Text = "Observatory Safe"
        Def_Sensor_Name_12.Text = "Power Failure"
        Def_Sensor_Name_13.Text = "Free Input"

        Def_Card_USBdress.Text = (0)
        Def_DebounceTime_Counter.Text = (2)
        Def_DebounceTime_Sensors.Text = (30)

        ' Precision is stored as display text that includes its unit, unlike the plain numbers
        ' around it.
        Def_Precision.Text = "1 degrees"
        ' The site coordinates start at zero, with the direction texts "N" and "E" set separately
        ' from the numbers.
        Def_Site_Latitude_Direction.Text = "N"
        Def_Site_Latitude_Degrees.Text = (0)
        Def_Site_Latitude_Minutes.Text = (0)
        Def_Site_Latitude_Seconds.Text = (0)
        Def_Site_Longitude_Direction.Text = "E"
        Def_Site_Longitude_Degrees.Text = (0)
        Def_Site_Longitude_Minutes.Text = (0)
        Def_Site_Longitude_Seconds.Text = (0)

        ' Parking detection is off by default. The park altitude and azimuth below are still
        ' filled in.
        Def_TelescopeParkSensorType.Text = "Do not Use AtPark"

        Def_TelescopeAtPark_Alt.Text = (180)
        Def_TelescopeAtPark_Az.Text = (0)

        Def_telescopeWakeUpPause.Text = (2)
        Def_Telescope_Type.Text = "ASCOM"
        Def_Telescope_Sync_Slave.CheckState = System.Windows.Forms.CheckState.Checked

        Def_ShutterSensorDelay.Text = (3000)
        Def_ShutterMaxOpeningTime.Text = (50)
        Def_RotateMinDelta.Text = (1)
        Def_DomeInertia.Text = (2)
        Def_ProgramLoopTime.Text = (100)
        Def_Rotate_TimeCheck.Text = (5)
        Def_SensorsLoopTime.Text = (5)

        ' The log file names are read from myDome when the routine runs, not from literals, so
        ' they follow that object's current defaults.
        Def_Log_FileName.Text = myDome.DefaultProgramLogFileName
        Def_Log_FileName_ASCOM.Text = myDome.DefaultProgramLogASCOMFileName
        Def_Log_Enable.Checked = True
        Def_Log_Max_File_Size.Text = (1024)

        ' The weather file and address fields are cleared, and both source type selectors are set
        ' to "None", so no weather input is configured by default.
        Def_Weather_AllSky_Camera_Ip_Address.Text = ""
        Def_Weather_Current_Sky_Condition_Log_Filename.Text = ""
        Def_Weather_CurrentData_FileName.Text = ""
        Def_Weather_StationType.Text = "None"
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = ""
        Def_Weather_CloudSensor_Type.Text = "None"
        Def_WeatherScanInterval.Text = (5)
        Def_WeatherMidWindSpeed.Text = (5)
        Def_WeatherHiWindSpeed.Text = (40)
        Def_Weather_GoToBadWeatherCounter_Max.Text = (5)

        Def_Weather_SQM_Status_FileName.Text = ""

        Def_Thermometers_Delta_Temp.Text = (0)

        ' Every optional card input and every battery or bad-weather check starts unchecked, so
        ' the default setup relies on none of them.
        Def_Use_Card_Cloud_Sensor.Checked = False
        Def_Use_Card_Rain_Sensor.Checked = False
        Def_Use_Card_NoPower_Sensor.Checked = False
        Def_Use_Card_FreeInput_Sensor.Checked = False
        Def_Use_Low_Dome_Battery_Treshold.Checked = False
        Def_Use_Low_Shutter_Battery_Treshold.Checked = False
        Def_Use_Bad_Weather.Checked = False

        Def_Max_Graph_List_Count.Text = (100)

        Def_MapPoint_UseMapPoint.Checked = False
        ' The map-point file and the script directory default to absolute paths on drive C.
        Def_MapPoint_FileName.Text = "c:\MiveVia\MapPoints.txt"

        Def_Rotate_Range_To.Text = (0)
        Def_Rotate_Range_From.Text = (0)
        Def_Max_Derotate_Angle.Text = (180)
        ' The default is a single shutter powered by cable, and it does not require the home
        ' sensor for power.
        Def_Use_Two_Shutters.Checked = False
        Def_Shutter_HavePower_Only_AtHomeSensor.Checked = False
        Def_Shutter_Powered_By_Cable.Checked = True

        Def_Script_Directory.Text = "c:\MiveVia\Scripts"

        ' The flag is set only after every assignment has succeeded. If the conversion on the
        ' counter-scale line throws, the routine exits early and the flag keeps its previous
        ' value.
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Writes the card name and role numbers for the v1.0 USB card profile.
    ''' RestoreDefaultsSettings_10 calls it before the shared defaults.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_10_InpOut()
        Def_Card_Name.Text = "MiveViaUSB v1.0"

        ' Relay roles 01/02 and 03/04 are cross-assigned: the CCW role gets 2, CW gets 1, shutter
        ' open gets 4 and shutter close gets 3. Roles 05 to 08 keep their own index, and roles 09
        ' to 14 take 21 to 26.
        Def_Relays_Role_Number_01_Rotation_CCW.Text = (2)
        Def_Relays_Role_Number_02_Rotation_CW.Text = (1)
        Def_Relays_Role_Number_03_Shutter_1_Open.Text = (4)
        Def_Relays_Role_Number_04_Shutter_1_Close.Text = (3)
        Def_Relays_Role_Number_05_Scope_On_Off.Text = (5)
        Def_Relays_Role_Number_06_CCD_On_Off.Text = (6)
        Def_Relays_Role_Number_07_Light_On_Off.Text = (7)
        Def_Relays_Role_Number_08_Fan_On_Off.Text = (8)
        Def_Relays_Role_Number_09_REL1.Text = (21)
        Def_Relays_Role_Number_10_REL2.Text = (22)
        Def_Relays_Role_Number_11_REL3.Text = (23)
        Def_Relays_Role_Number_12_REL4.Text = (24)
        Def_Relays_Role_Number_13_Shutter2_Open.Text = (25)
        Def_Relays_Role_Number_14_Shutter2_Close.Text = (26)

        ' Each sensor role number equals its role index, from 1 to 13. The simulator helper uses
        ' the same values.
        Def_Sensor_Role_Number_01_Az_Counter.Text = (1)
        Def_Sensor_Role_Number_02_Rotate_CCW.Text = (2)
        Def_Sensor_Role_Number_03_Home.Text = (3)
        Def_Sensor_Role_Number_04_Shutter_1_Open.Text = (4)
        Def_Sensor_Role_Number_05_Shutter_1_Close.Text = (5)
        Def_Sensor_Role_Number_06_Shutter_2_Open.Text = (6)
        Def_Sensor_Role_Number_07_Shutter_2_Close.Text = (7)
        Def_Sensor_Role_Number_08_Scope_At_Home.Text = (8)
        Def_Sensor_Role_Number_09_Rain_Sensor.Text = (9)
        Def_Sensor_Role_Number_10_Cloud_Sensor.Text = (10)
        Def_Sensor_Role_Number_11_Observatory_Safe.Text = (11)
        Def_Sensor_Role_Number_12_Power_Failure.Text = (12)
        Def_Sensor_Role_Number_13_Free_Input.Text = (13)
    End Sub

    ''' <summary>
    ''' Restores the v10 profile. Its body after the helper call repeats RestoreDefaultsSettings_11
    ''' line for line.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_10()
        RestoreDefaultsSettings_10_InpOut()

        Def_Card_NegHomeSensor.CheckState = System.Windows.Forms.CheckState.Checked
        Def_Low_Battery_Treshold_Shutter.Text = "11"
        Def_Low_Battery_Treshold_Dome.Text = "11"
        Def_GoToPowerFail_Counter_Max.Text = (5)

        ' Like the v11 routine, this reads the current Def_DomeAzCounterFor360 text and uses
        ' Double division, with the same exceptions and Infinity result on bad input.
        Def_CounterScale.Text = 360 / Def_DomeAzCounterFor360.Text
        Def_DomeAzCounter_Min.Text = (-16000)
        Def_DomeAzCounter_Max.Text = (16000)

        Def_DomeHomePosition.Text = (0)
        Def_DomeParkPosition.Text = (0)

        Def_DomeStopPause.Text = (1000)

        Def_Gem_Axis.Text = (0)

        Def_Relays_Name_01.Text = "Rotation CW"
        Def_Relays_Name_02.Text = "Rotation CCW"
        Def_Relays_Name_03.Text = "Shutter Open"
        Def_Relays_Name_04.Text = "Shutter Close"
        Def_Relays_Name_05.Text = "Telescope On/Off"
        Def_Relays_Name_06.Text = "Camera On/Off"
        Def_Relays_Name_07.Text = "Light On/Off"
        Def_Relays_Name_08.Text = "Fan On/Off"
        Def_Relays_Name_09.Text = "REL1"
        Def_Relays_Name_10.Text = "REL2"
        Def_Relays_Name_11.Text = "REL3"
        Def_Relays_Name_12.Text = "REL4"
        Def_Relays_Name_13.Text = "Shutter 2 - Open"
        Def_Relays_Name_14.Text = "Shutter 2 - Close"

        Def_Scope_X0.Text = (0)
        Def_Scope_Y0.Text = (0)
        Def_Scope_Z0.Text = (0)

        Def_TelescopePositionScanInterval.Text = (2)

        Def_SideOfPier_Use.Checked = True

        Def_Sensor_Name_01.Text = "Az Counter"
        Def_Sensor_Name_02.Text = "Rotate CWW"
        Def_Sensor_Name_03.Text = "Dome At Home"
        Def_Sensor_Name_04.Text = "Shutter 1 Open"
        Def_Sensor_Name_05.Text = "Shutter 1 Close"
        Def_Sensor_Name_06.Text = "Shutter 2 Open"
        Def_Sensor_Name_07.Text = "Shutter 2 Close"
        Def_Sensor_Name_08.Text = "Scope At Home"
        Def_Sensor_Name_09.Text = "Rain Sensor"
        Def_Sensor_Name_10.Text = "Cloud Sensor"
        Def_Sensor_Name_11.Text = "Observatory Safe"
        Def_Sensor_Name_12.Text = "Power Failure"
        Def_Sensor_Name_13.Text = "Free Input"

        Def_Card_USBdress.Text = (0)
        Def_DebounceTime_Counter.Text = (2)
        Def_DebounceTime_Sensors.Text = (30)

        Def_Precision.Text = "1 degrees"
        Def_Site_Latitude_Direction.Text = "N"
        Def_Site_Latitude_Degrees.Text = (0)
        Def_Site_Latitude_Minutes.Text = (0)
        Def_Site_Latitude_Seconds.Text = (0)
        Def_Site_Longitude_Direction.Text = "E"
        Def_Site_Longitude_Degrees.Text = (0)
        Def_Site_Longitude_Minutes.Text = (0)
        Def_Site_Longitude_Seconds.Text = (0)

        Def_TelescopeParkSensorType.Text = "Do not Use AtPark"

        Def_TelescopeAtPark_Alt.Text = (180)
        Def_TelescopeAtPark_Az.Text = (0)

        Def_telescopeWakeUpPause.Text = (2)
        Def_Telescope_Type.Text = "ASCOM"
        Def_Telescope_Sync_Slave.CheckState = System.Windows.Forms.CheckState.Checked

        Def_ShutterSensorDelay.Text = (3000)
        Def_ShutterMaxOpeningTime.Text = (50)
        Def_RotateMinDelta.Text = (1)
        Def_DomeInertia.Text = (2)
        Def_ProgramLoopTime.Text = (100)
        Def_Rotate_TimeCheck.Text = (5)
        Def_SensorsLoopTime.Text = (5)

        Def_Log_FileName.Text = myDome.DefaultProgramLogFileName
        Def_Log_FileName_ASCOM.Text = myDome.DefaultProgramLogASCOMFileName
        Def_Log_Enable.Checked = True
        Def_Log_Max_File_Size.Text = (1024)

        Def_Weather_AllSky_Camera_Ip_Address.Text = ""
        Def_Weather_Current_Sky_Condition_Log_Filename.Text = ""
        Def_Weather_CurrentData_FileName.Text = ""
        Def_Weather_StationType.Text = "None"
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = ""
        Def_Weather_CloudSensor_Type.Text = "None"
        Def_WeatherScanInterval.Text = (5)
        Def_WeatherMidWindSpeed.Text = (5)
        Def_WeatherHiWindSpeed.Text = (40)
        Def_Weather_GoToBadWeatherCounter_Max.Text = (5)

        Def_Weather_SQM_Status_FileName.Text = ""

        Def_Thermometers_Delta_Temp.Text = (0)

        Def_Use_Card_Cloud_Sensor.Checked = False
        Def_Use_Card_Rain_Sensor.Checked = False
        Def_Use_Card_NoPower_Sensor.Checked = False
        Def_Use_Card_FreeInput_Sensor.Checked = False
        Def_Use_Low_Dome_Battery_Treshold.Checked = False
        Def_Use_Low_Shutter_Battery_Treshold.Checked = False
        Def_Use_Bad_Weather.Checked = False

        Def_Max_Graph_List_Count.Text = (100)

        Def_MapPoint_UseMapPoint.Checked = False
        Def_MapPoint_FileName.Text = "c:\MiveVia\MapPoints.txt"

        Def_Rotate_Range_To.Text = (0)
        Def_Rotate_Range_From.Text = (0)
        Def_Max_Derotate_Angle.Text = (180)
        Def_Use_Two_Shutters.Checked = False
        Def_Shutter_HavePower_Only_AtHomeSensor.Checked = False
        Def_Shutter_Powered_By_Cable.Checked = True

        Def_Script_Directory.Text = "c:\MiveVia\Scripts"

        ' The flag is raised last for the same reason as in the v11 routine: an earlier exception
        ' leaves it untouched.
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Writes the simulator card profile. It differs from the v1.0 helper only in the card name and
    ''' in relay roles 05 to 08.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_00_InpOut()
        Def_Card_Name.Text = "Simulator"

        Def_Relays_Role_Number_01_Rotation_CCW.Text = (2)
        Def_Relays_Role_Number_02_Rotation_CW.Text = (1)
        Def_Relays_Role_Number_03_Shutter_1_Open.Text = (4)
        Def_Relays_Role_Number_04_Shutter_1_Close.Text = (3)
        ' Roles 05 to 08 are reversed relative to the v1.0 helper. For example, scope on/off gets
        ' 8 here but 5 there, and fan on/off gets 5 here but 8 there.
        Def_Relays_Role_Number_05_Scope_On_Off.Text = (8)
        Def_Relays_Role_Number_06_CCD_On_Off.Text = (7)
        Def_Relays_Role_Number_07_Light_On_Off.Text = (6)
        Def_Relays_Role_Number_08_Fan_On_Off.Text = (5)
        ' Relay roles 09 to 14 keep the same 21 to 26 numbering as the v1.0 helper.
        Def_Relays_Role_Number_09_REL1.Text = (21)
        Def_Relays_Role_Number_10_REL2.Text = (22)
        Def_Relays_Role_Number_11_REL3.Text = (23)
        Def_Relays_Role_Number_12_REL4.Text = (24)
        Def_Relays_Role_Number_13_Shutter2_Open.Text = (25)
        Def_Relays_Role_Number_14_Shutter2_Close.Text = (26)

        ' The sensor role numbers match the v1.0 helper exactly, so switching between these two
        ' helpers changes only the card name and the relays.
        Def_Sensor_Role_Number_01_Az_Counter.Text = (1)
        Def_Sensor_Role_Number_02_Rotate_CCW.Text = (2)
        Def_Sensor_Role_Number_03_Home.Text = (3)
        Def_Sensor_Role_Number_04_Shutter_1_Open.Text = (4)
        Def_Sensor_Role_Number_05_Shutter_1_Close.Text = (5)
        Def_Sensor_Role_Number_06_Shutter_2_Open.Text = (6)
        Def_Sensor_Role_Number_07_Shutter_2_Close.Text = (7)
        Def_Sensor_Role_Number_08_Scope_At_Home.Text = (8)
        Def_Sensor_Role_Number_09_Rain_Sensor.Text = (9)
        Def_Sensor_Role_Number_10_Cloud_Sensor.Text = (10)
        Def_Sensor_Role_Number_11_Observatory_Safe.Text = (11)
        Def_Sensor_Role_Number_12_Power_Failure.Text = (12)
        Def_Sensor_Role_Number_13_Free_Input.Text = (13)
    End Sub

End Class
