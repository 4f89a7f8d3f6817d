Partial Class Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents Def_Relays_Name_09 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As Label
    Friend WithEvents Def_Relays_Role_Number_12_REL4 As TextBox
    Friend WithEvents Label122 As Label
    Friend WithEvents Def_Relays_Name_14 As TextBox
    Friend WithEvents Label123 As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents Def_DebounceTime_Sensors As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents Label126 As Label
    Friend WithEvents Def_DomeAzCounter_Min As TextBox
    Friend WithEvents Label127 As Label
    Friend WithEvents Def_Sensor_Name_07 As TextBox
    Friend WithEvents Label131 As Label
    Friend WithEvents Def_Sensor_Name_06 As TextBox
    Friend WithEvents Label130 As Label
    Friend WithEvents Def_Sensor_Role_Number_07_Shutter_2_Close As TextBox
    Friend WithEvents Def_Sensor_Role_Number_06_Shutter_2_Open As TextBox
    Friend WithEvents Label129 As Label
    Friend WithEvents Label128 As Label
    Friend WithEvents Def_Card_NegHomeSensor As CheckBox
    Friend WithEvents Button_About As Button

    Friend WithEvents Def_Sensor_Name_13 As TextBox

    Friend WithEvents Label143 As Label

    Friend WithEvents Def_Sensor_Name_12 As TextBox

    Friend WithEvents Label142 As Label

    Friend WithEvents Def_Sensor_Name_11 As TextBox

    Friend WithEvents Label141 As Label

    Friend WithEvents Def_Sensor_Name_10 As TextBox

    Friend WithEvents Label140 As Label

    Friend WithEvents Def_Sensor_Name_09 As TextBox

    Friend WithEvents Label139 As Label

    Friend WithEvents Def_Sensor_Name_08 As TextBox

    Friend WithEvents Label138 As Label

    Friend WithEvents Def_Sensor_Role_Number_13_Free_Input As TextBox

    Friend WithEvents Def_Sensor_Role_Number_12_Power_Failure As TextBox

    Friend WithEvents Def_Sensor_Role_Number_11_Observatory_Safe As TextBox

    Friend WithEvents Def_Sensor_Role_Number_10_Cloud_Sensor As TextBox

    Friend WithEvents Def_Sensor_Role_Number_09_Rain_Sensor As TextBox

    Friend WithEvents Def_Sensor_Role_Number_08_Scope_At_Home As TextBox

    Friend WithEvents Label137 As Label

    Friend WithEvents Label136 As Label

    Friend WithEvents Label135 As Label

    Friend WithEvents Label134 As Label

    Friend WithEvents Label133 As Label

    Friend WithEvents Label132 As Label

    Friend WithEvents CardConfiguration As TabPage
    Friend WithEvents Label145 As Label
    Friend WithEvents Def_Low_Battery_Treshold_Shutter As TextBox
    Friend WithEvents Label144 As Label
    Friend WithEvents Def_Weather_GoToBadWeatherCounter_Max As MaskedTextBox
    Friend WithEvents Label146 As Label
    Friend WithEvents Def_Use_Card_Cloud_Sensor As CheckBox
    Friend WithEvents Def_Use_Card_Rain_Sensor As CheckBox
    Friend WithEvents Label148 As Label
    Friend WithEvents Def_SensorsLoopTime As TextBox
    Friend WithEvents Label147 As Label
    Friend WithEvents Label149 As Label
    Friend WithEvents Def_Low_Battery_Treshold_Dome As TextBox
    Friend WithEvents Label150 As Label
    Friend WithEvents Def_Use_Card_NoPower_Sensor As CheckBox
    Friend WithEvents Label151 As Label
    Friend WithEvents Def_GoToPowerFail_Counter_Max As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Def_Weather_SQM_Status_FileName As TextBox
    Friend WithEvents Button_Select_SQM_Status_FileName As Button
    Friend WithEvents Label152 As Label
    Friend WithEvents Def_Use_Card_FreeInput_Sensor As CheckBox
    Friend WithEvents Label85 As Label
    Friend WithEvents Def_ProgramLoopTime As TextBox
End Class
