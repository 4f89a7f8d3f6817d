' Fills the Def_ controls of the Config form with default values for a dome controller. There is
' one full routine each for the 20 and 12 variants, plus routines that set the card name and the
' relay and sensor role numbers for cards 1.2 and 1.1. Each full routine first calls its variant's
' I/O routine, then writes the shared values, and sets zn_DefUpdated to True only at the end.
' Writes go to controls and that flag only. The counter scale reads Def_DomeAzCounterFor360, which
' no routine here sets, so that field must already hold a number. Option Strict Off is what allows
' numbers to be assigned to Text properties and a Text value to be divided.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports
Imports ASCOM
Imports ASCOM.Helper
Imports ASCOM.Interface
Imports System.Math
Imports System.Convert

Partial Public Class Config
        Inherits System.Windows.Forms.Form

#Region "  Restore Default Settings"
    ''' <summary>
    ''' Writes the full default set for the 20 variant. Compared with RestoreDefaultsSettings_12, it
    ''' sets both battery thresholds to 0, allows 10000 graph entries and a 360 derotate limit,
    ''' marks the shutter as powered only at the home sensor rather than by cable, and also clears
    ''' Def_Use_Card_PCLink_Sensor.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_20()


        ' Runs before any shared value is written. If it throws, none of the fields below change
        ' and zn_DefUpdated keeps its earlier value.
        RestoreDefaultsSettings_20_InpOut()




        Def_Card_NegHomeSensor.CheckState = System.Windows.Forms.CheckState.Checked
        Def_Low_Battery_Treshold_Shutter.Text = "0"
        Def_Low_Battery_Treshold_Dome.Text = "0"
        Def_GoToPowerFail_Counter_Max.Text = 5
        ' Derived from whatever Def_DomeAzCounterFor360 currently holds, because neither full
        ' routine sets it. For example, "400" gives 360 / 400 = 0.9 degrees per count. The text is
        ' converted to Double implicitly, so non-numeric text throws before zn_DefUpdated is set,
        ' and "0" produces infinity rather than an exception.
        Def_CounterScale.Text = 360 / Def_DomeAzCounterFor360.Text
        ' The counter range is symmetric around zero, from -16000 to 16000 counts.
        Def_DomeAzCounter_Min.Text = -16000
        Def_DomeAzCounter_Max.Text = 16000
        Def_DomeHomePosition.Text = 0
        Def_DomeParkPosition.Text = 0
        Def_DomeRadius.Text = 1500
        Def_DomeStopPause.Text = 1000
        Def_Gem_Axis.Text = 0
        ' Relay labels 01 to 14. These are display names only; the role numbers for the same
        ' relays are set separately in the InpOut routines.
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
        Def_Scope_X0.Text = 0
        Def_Scope_Y0.Text = 0
        Def_Scope_Z0.Text = 0
        Def_TelescopePositionScanInterval.Text = 2
        '-----------------------------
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
        '---------------------------------
        Def_Card_USBdress.Text = 0
        Def_DebounceTime_Counter.Text = 2
        Def_DebounceTime_Sensors.Text = 30
        ' Precision is stored as display text that includes the unit, not as a bare number.
        Def_Precision.Text = "1 degrees"
        ' The site defaults to 0° N, 0° E. The hemisphere letter is kept apart from the unsigned
        ' degrees, minutes and seconds.
        Def_Site_Latitude_Direction.Text = "N"
        Def_Site_Latitude_Degrees.Text = 0
        Def_Site_Latitude_Minutes.Text = 0
        Def_Site_Latitude_Seconds.Text = 0
        Def_Site_Longitude_Direction.Text = "E"
        Def_Site_Longitude_Degrees.Text = 0
        Def_Site_Longitude_Minutes.Text = 0
        Def_Site_Longitude_Seconds.Text = 0
        Def_TelescopeParkSensorType.Text = "Do not Use AtPark"
        Def_TelescopeAtPark_Alt.Text = 180
        Def_TelescopeAtPark_Az.Text = 0
        Def_telescopeWakeUpPause.Text = 2
        '------------------------------------------------
        Def_Telescope_Type.Text = "ASCOM"
        Def_Telescope_Sync_Slave.CheckState = System.Windows.Forms.CheckState.Checked
        Def_SideOfPier_Use.Checked = True
        Def_ShutterSensorDelay.Text = 3000
        Def_ShutterMaxOpeningTime.Text = 50
        Def_RotateMinDelta.Text = 1
        Def_DomeInertia.Text = 2

        Def_ProgramLoopTime.Text = 100
        Def_Rotate_TimeCheck.Text = 5
        Def_SensorsLoopTime.Text = 5


        ' The log file names come from myDome's properties rather than literals, so these defaults
        ' follow whatever that object reports.
        Def_Log_FileName.Text = myDome.DefaultProgramLogFileName
        Def_Log_FileName_ASCOM.Text = myDome.DefaultProgramLogASCOMFileName
        Def_Log_Enable.Checked = True
        Def_Log_Max_File_Size.Text = 1024


        ' Weather sources start disabled: paths and the address are empty strings and both type
        ' fields are "None".
        Def_Weather_AllSky_Camera_Ip_Address.Text = ""
        Def_Weather_Current_Sky_Condition_Log_Filename.Text = ""
        Def_Weather_CurrentData_FileName.Text = ""
        Def_Weather_StationType.Text = "None"
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = ""
        Def_Weather_CloudSensor_Type.Text = "None"
        Def_WeatherScanInterval.Text = 5
        Def_WeatherMidWindSpeed.Text = 5
        Def_WeatherHiWindSpeed.Text = 40

        Def_Weather_GoToBadWeatherCounter_Max.Text = 5
        Def_Weather_SQM_Status_FileName.Text = ""

        Def_Thermometers_Delta_Temp.Text = 0

        ' All optional card inputs and the threshold and bad-weather checks start unchecked in
        ' both variants.
        Def_Use_Card_Cloud_Sensor.Checked = False
        Def_Use_Card_Rain_Sensor.Checked = False
        Def_Use_Card_NoPower_Sensor.Checked = False
        Def_Use_Card_FreeInput_Sensor.Checked = False

        Def_Use_Low_Dome_Battery_Treshold.Checked = False
        Def_Use_Low_Shutter_Battery_Treshold.Checked = False
        Def_Use_Bad_Weather.Checked = False

        Def_Use_Card_PCLink_Sensor.Checked = False
        Def_Max_Graph_List_Count.Text = 10000

        Def_MapPoint_UseMapPoint.Checked = False
        ' Absolute paths on drive C, fixed regardless of where the program is installed.
        Def_MapPoint_FileName.Text = "c:\MiveVia\MapPoints.txt"

        Def_Rotate_Range_To.Text = 0
        Def_Rotate_Range_From.Text = 0
        Def_Max_Derotate_Angle.Text = 360

        ' A single shutter by default. In this variant the two shutter power flags are the reverse
        ' of RestoreDefaultsSettings_12.
        Def_Use_Two_Shutters.Checked = False
        Def_Shutter_HavePower_Only_AtHomeSensor.Checked = True
        Def_Shutter_Powered_By_Cable.Checked = False


        Def_Script_Directory.Text = "c:\MiveVia\Scripts"

        ' Set only after every field above has been written, so an exception anywhere earlier
        ' leaves the flag unchanged.
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Card 1.2 relay and sensor roles. The values are identical to
    ''' RestoreDefaultsSettings_11_InpOut, and only Def_Card_Name differs, so a role change made in
    ''' one routine is not picked up by the other.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_12_InpOut()
        Def_Card_Name.Text = "MiveViaUSB v1.2"

        ' The first four relay roles swap within pairs: the CCW field gets 2 and the CW field gets
        ' 1; shutter open gets 4 and shutter close gets 3. Relays 05 to 08 keep their own index as
        ' their role.
        Def_Relays_Role_Number_01_Rotation_CCW.Text = 2
        Def_Relays_Role_Number_02_Rotation_CW.Text = 1
        Def_Relays_Role_Number_03_Shutter_1_Open.Text = 4
        Def_Relays_Role_Number_04_Shutter_1_Close.Text = 3
        Def_Relays_Role_Number_05_Scope_On_Off.Text = 5
        Def_Relays_Role_Number_06_CCD_On_Off.Text = 6
        Def_Relays_Role_Number_07_Light_On_Off.Text = 7
        Def_Relays_Role_Number_08_Fan_On_Off.Text = 8
        ' From REL1 onward the role numbers continue at 21 through 26 instead of 9 through 14.
        Def_Relays_Role_Number_09_REL1.Text = 21
        Def_Relays_Role_Number_10_REL2.Text = 22
        Def_Relays_Role_Number_11_REL3.Text = 23
        Def_Relays_Role_Number_12_REL4.Text = 24
        Def_Relays_Role_Number_13_Shutter2_Open.Text = 25
        Def_Relays_Role_Number_14_Shutter2_Close.Text = 26

        ' Each sensor role equals its field's index, 1 through 13.
        Def_Sensor_Role_Number_01_Az_Counter.Text = 1
        Def_Sensor_Role_Number_02_Rotate_CCW.Text = 2
        Def_Sensor_Role_Number_03_Home.Text = 3
        Def_Sensor_Role_Number_04_Shutter_1_Open.Text = 4
        Def_Sensor_Role_Number_05_Shutter_1_Close.Text = 5
        Def_Sensor_Role_Number_06_Shutter_2_Open.Text = 6
        Def_Sensor_Role_Number_07_Shutter_2_Close.Text = 7
        Def_Sensor_Role_Number_08_Scope_At_Home.Text = 8
        Def_Sensor_Role_Number_09_Rain_Sensor.Text = 9
        Def_Sensor_Role_Number_10_Cloud_Sensor.Text = 10
        Def_Sensor_Role_Number_11_Observatory_Safe.Text = 11
        Def_Sensor_Role_Number_12_Power_Failure.Text = 12
        Def_Sensor_Role_Number_13_Free_Input.Text = 13

    End Sub


    ''' <summary>
    ''' Writes the full default set for the 12 variant. It sets battery thresholds of 11, allows 100
    ''' graph entries and a 180 derotate limit, and marks the shutter as powered by cable. It never
    ''' writes Def_Use_Card_PCLink_Sensor, so that checkbox keeps its current state.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_12()


        ' Same ordering as in RestoreDefaultsSettings_20: the I/O defaults come first, and a
        ' failure here stops the routine before anything below is written.
        RestoreDefaultsSettings_12_InpOut()




        Def_Card_NegHomeSensor.CheckState = System.Windows.Forms.CheckState.Checked
        ' The thresholds are written as the strings "11", where the 20 variant writes "0".
        Def_Low_Battery_Treshold_Shutter.Text = "11"
        Def_Low_Battery_Treshold_Dome.Text = "11"
        Def_GoToPowerFail_Counter_Max.Text = 5
        ' Same derivation as in RestoreDefaultsSettings_20, with the same requirement that
        ' Def_DomeAzCounterFor360 already holds a nonzero number.
        Def_CounterScale.Text = 360 / Def_DomeAzCounterFor360.Text
        Def_DomeAzCounter_Min.Text = -16000
        Def_DomeAzCounter_Max.Text = 16000
        Def_DomeHomePosition.Text = 0
        Def_DomeParkPosition.Text = 0
        Def_DomeRadius.Text = 1500
        Def_DomeStopPause.Text = 1000
        Def_Gem_Axis.Text = 0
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
        Def_Scope_X0.Text = 0
        Def_Scope_Y0.Text = 0
        Def_Scope_Z0.Text = 0
        Def_TelescopePositionScanInterval.Text = 2
        '-----------------------------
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
        '---------------------------------
        Def_Card_USBdress.Text = 0
        Def_DebounceTime_Counter.Text = 2
        Def_DebounceTime_Sensors.Text = 30
        Def_Precision.Text = "1 degrees"
        Def_Site_Latitude_Direction.Text = "N"
        Def_Site_Latitude_Degrees.Text = 0
        Def_Site_Latitude_Minutes.Text = 0
        Def_Site_Latitude_Seconds.Text = 0
        Def_Site_Longitude_Direction.Text = "E"
        Def_Site_Longitude_Degrees.Text = 0
        Def_Site_Longitude_Minutes.Text = 0
        Def_Site_Longitude_Seconds.Text = 0
        Def_TelescopeParkSensorType.Text = "Do not Use AtPark"
        Def_TelescopeAtPark_Alt.Text = 180
        Def_TelescopeAtPark_Az.Text = 0
        Def_telescopeWakeUpPause.Text = 2
        '------------------------------------------------
        Def_Telescope_Type.Text = "ASCOM"
        Def_Telescope_Sync_Slave.CheckState = System.Windows.Forms.CheckState.Checked
        Def_ShutterSensorDelay.Text = 3000
        Def_ShutterMaxOpeningTime.Text = 50
        Def_RotateMinDelta.Text = 1
        Def_DomeInertia.Text = 2

        Def_ProgramLoopTime.Text = 100
        Def_Rotate_TimeCheck.Text = 5
        Def_SensorsLoopTime.Text = 5


        Def_Log_FileName.Text = myDome.DefaultProgramLogFileName
        Def_Log_FileName_ASCOM.Text = myDome.DefaultProgramLogASCOMFileName
        Def_Log_Enable.Checked = True
        Def_Log_Max_File_Size.Text = 1024

        Def_Weather_AllSky_Camera_Ip_Address.Text = ""
        Def_Weather_Current_Sky_Condition_Log_Filename.Text = ""
        Def_Weather_CurrentData_FileName.Text = ""
        Def_Weather_StationType.Text = "None"
        Def_Weather_Boltwood_CloudSensor_Log_Directory.Text = ""
        Def_Weather_CloudSensor_Type.Text = "None"
        Def_WeatherScanInterval.Text = 5
        Def_WeatherMidWindSpeed.Text = 5
        Def_WeatherHiWindSpeed.Text = 40

        Def_Weather_GoToBadWeatherCounter_Max.Text = 5
        Def_Weather_SQM_Status_FileName.Text = ""

        Def_Thermometers_Delta_Temp.Text = 0

        Def_Use_Card_Cloud_Sensor.Checked = False
        Def_Use_Card_Rain_Sensor.Checked = False
        Def_Use_Card_NoPower_Sensor.Checked = False
        Def_Use_Card_FreeInput_Sensor.Checked = False

        Def_Use_Low_Dome_Battery_Treshold.Checked = False
        Def_Use_Low_Shutter_Battery_Treshold.Checked = False
        Def_Use_Bad_Weather.Checked = False

        ' The graph list limit is 100 here against 10000 in the 20 variant.
        Def_Max_Graph_List_Count.Text = 100

        Def_MapPoint_UseMapPoint.Checked = False
        Def_MapPoint_FileName.Text = "c:\MiveVia\MapPoints.txt"

        Def_Rotate_Range_To.Text = 0
        Def_Rotate_Range_From.Text = 0
        ' The derotate limit is 180 here against 360 in the 20 variant.
        Def_Max_Derotate_Angle.Text = 180

        Def_Use_Two_Shutters.Checked = False
        ' Cable power is on and the home-sensor-only flag is off, the opposite of the 20 variant.
        Def_Shutter_HavePower_Only_AtHomeSensor.Checked = False
        Def_Shutter_Powered_By_Cable.Checked = True


        Def_Script_Directory.Text = "c:\MiveVia\Scripts"

        ' As in RestoreDefaultsSettings_20, this is set last, so it is True only when every write
        ' above has succeeded.
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Card 1.1 roles. Apart from the card name, every value matches
    ''' RestoreDefaultsSettings_12_InpOut, including the swapped first four relay roles and the 21
    ''' to 26 range for relays 09 to 14.
    ''' </summary>
    Private Sub RestoreDefaultsSettings_11_InpOut()
        Def_Card_Name.Text = "MiveViaUSB v1.1"

        Def_Relays_Role_Number_01_Rotation_CCW.Text = 2
        Def_Relays_Role_Number_02_Rotation_CW.Text = 1
        Def_Relays_Role_Number_03_Shutter_1_Open.Text = 4
        Def_Relays_Role_Number_04_Shutter_1_Close.Text = 3
        Def_Relays_Role_Number_05_Scope_On_Off.Text = 5
        Def_Relays_Role_Number_06_CCD_On_Off.Text = 6
        Def_Relays_Role_Number_07_Light_On_Off.Text = 7
        Def_Relays_Role_Number_08_Fan_On_Off.Text = 8
        Def_Relays_Role_Number_09_REL1.Text = 21
        Def_Relays_Role_Number_10_REL2.Text = 22
        Def_Relays_Role_Number_11_REL3.Text = 23
        Def_Relays_Role_Number_12_REL4.Text = 24
        Def_Relays_Role_Number_13_Shutter2_Open.Text = 25
        Def_Relays_Role_Number_14_Shutter2_Close.Text = 26

        ' As for card 1.2, each sensor role equals its field's index, 1 through 13.
        Def_Sensor_Role_Number_01_Az_Counter.Text = 1
        Def_Sensor_Role_Number_02_Rotate_CCW.Text = 2
        Def_Sensor_Role_Number_03_Home.Text = 3
        Def_Sensor_Role_Number_04_Shutter_1_Open.Text = 4
        Def_Sensor_Role_Number_05_Shutter_1_Close.Text = 5
        Def_Sensor_Role_Number_06_Shutter_2_Open.Text = 6
        Def_Sensor_Role_Number_07_Shutter_2_Close.Text = 7
        Def_Sensor_Role_Number_08_Scope_At_Home.Text = 8
        Def_Sensor_Role_Number_09_Rain_Sensor.Text = 9
        Def_Sensor_Role_Number_10_Cloud_Sensor.Text = 10
        Def_Sensor_Role_Number_11_Observatory_Safe.Text = 11
        Def_Sensor_Role_Number_12_Power_Failure.Text = 12
        Def_Sensor_Role_Number_13_Free_Input.Text = 13

    End Sub

#End Region

End Class
