' Declares the controls of a Windows Forms settings form called Config, as one part of a partial
' class. The controls cover per-source thresholds, offsets, relay choices and
' Active_If_Biger_Lower selectors, thermometer and relay names, four side-of-pier diagram parts
' with a check box, and a file name with buttons to save or load the configuration. Each control
' field is Friend WithEvents, so Handles clauses anywhere in the class can bind to it. Assigning a
' new control to a field moves those handlers to the new control.
Imports System.Runtime.InteropServices
Imports ASCOM.Utilities
Imports ASCOM.DeviceInterface
Imports ASCOM.helper2


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Thresholds use MaskedTextBox, while the offsets at the fields further down are plain
    ''' TextBox, so offset text is not limited by any mask at entry.
    ''' </summary>
    Friend WithEvents Def_Temp_CloudSensor_Treshold As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Def_Temp_Weather_Out_Treshold As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Def_Temp_Weather_In_Treshold As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    ''' <summary>
    ''' Sources get two relay selectors each, ActiveRelay1 and ActiveRelay2, declared as separate
    ''' ComboBox fields rather than an array.
    ''' </summary>
    Friend WithEvents Def_Temp_CloudSensor_ActiveRelay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_Out_ActiveRelay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_In_ActiveRelay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_CloudSensor_ActiveRelay1 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_Out_ActiveRelay1 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_In_ActiveRelay1 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Hum_ActiveRelay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Out_ActiveRelay2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_In_ActiveRelay2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each Active_If_Biger_Lower selector is declared per source, next to that source's threshold
    ''' and relay boxes.
    ''' </summary>
    Friend WithEvents Def_Temp_CloudSensor_Active_If_Biger_Lower As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_Out_Active_If_Biger_Lower As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Weather_In_Active_If_Biger_Lower As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Hum_Active_If_Biger_Lower As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Out_Active_If_Biger_Lower As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Temp_Offset_CloudSensor As System.Windows.Forms.TextBox
    Friend WithEvents Def_Temp_Offset_Weather_Out As System.Windows.Forms.TextBox
    Friend WithEvents Def_Temp_Offset_Weather_In As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Thermometer names and relay names are paired by the suffix 1 or 2.
    ''' </summary>
    Friend WithEvents def_thermometers_name_1 As System.Windows.Forms.ComboBox
    Friend WithEvents def_thermometers_name_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Thermometers_RelayName_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Thermometers_RelayName_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' PowerPacks shapes are not Windows Forms controls, so the two LineShape fields and the
    ''' OvalShape must sit in this ShapeContainer to be drawn on the form.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    ''' <summary>
    ''' The four diagram parts A to D each have their own selector, and the check box
    ''' Def_SideOfPier_From_Diagram sits beside them.
    ''' </summary>
    Friend WithEvents Def_SideOfPier_Diagram_Part_D As System.Windows.Forms.ComboBox
    Friend WithEvents Def_SideOfPier_Diagram_Part_B As System.Windows.Forms.ComboBox
    Friend WithEvents Def_SideOfPier_Diagram_Part_A As System.Windows.Forms.ComboBox
    Friend WithEvents Def_SideOfPier_Diagram_Part_C As System.Windows.Forms.ComboBox
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Def_SideOfPier_From_Diagram As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The save, load and select buttons share this single text box for the configuration file
    ''' name.
    ''' </summary>
    Friend WithEvents Def_Load_Save_Config_ToFile As System.Windows.Forms.TextBox
    Friend WithEvents Button_Save_Config_To_File As System.Windows.Forms.Button
    Friend WithEvents Button_Load_Config_From_File As System.Windows.Forms.Button
    Friend WithEvents Button_Select_FileName_For_Save_Load_Config As System.Windows.Forms.Button

#Region "VAR"
    ''' <summary>
    ''' Dim at class level makes this a private per-instance flag, and it starts as False until some
    ''' code sets it.
    ''' </summary>
    Dim zn_DefUpdated As Boolean
#End Region

End Class
