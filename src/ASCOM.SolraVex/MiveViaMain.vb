Option Explicit On 
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports ASCOM.Interface
Imports System.Threading
Imports ASCOM.Utilities
Imports Microsoft.Win32
Imports ZedGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MiveViaMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any Handles clause in this partial class attach to the control, and
    ''' VB rewires those handlers whenever a new control object is assigned to the field.
    ''' </summary>
    Friend WithEvents Sensor6_Label As System.Windows.Forms.Label
    ''' <summary>
    ''' Click fires for a mouse click and also for keyboard activation while the button has focus,
    ''' so any handler here must cope with either kind of input.
    ''' </summary>
    Friend WithEvents Button_PowerOnOff As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning Value outside the Minimum to Maximum range throws ArgumentOutOfRangeException, so
    ''' a counter driving this bar has to be clamped to that range before it is written.
    ''' </summary>
    Friend WithEvents ProgressBar_GoToBadWeatherCounter As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_sqmVal As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as when the user clicks, so handlers on
    ''' these check boxes also run during programmatic updates.
    ''' </summary>
    Friend WithEvents CheckBox_Wind_Sync As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Weather_Protect As System.Windows.Forms.CheckBox
    Friend WithEvents Label_DewPoint As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' The menu items declared below are separate fields, so a handler can reach each of them by
    ''' name without searching the menu's item tree.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncWithScopeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only divide menu groups visually; WithEvents on them is allowed even when no
    ''' handler uses it.
    ''' </summary>
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CCWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DomeStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShutterStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Click on a ToolStripMenuItem is raised both by the mouse and by its keyboard shortcut or
    ''' access key, so a handler should not assume which one was used.
    ''' </summary>
    Friend WithEvents ToolStripMenuOnOffAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MiveViaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage_Script As System.Windows.Forms.TabPage
    Friend WithEvents Button_Script_Run As System.Windows.Forms.Button
    Friend WithEvents Button_ScriptClear As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex is -1 when no entry is selected, and Text can differ from SelectedItem when
    ''' the drop-down style lets the user type, so code reading the script name should check both.
    ''' </summary>
    Friend WithEvents ScriptName As System.Windows.Forms.ComboBox
    Friend WithEvents CurrentScriptName As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its name this is a RichTextBox, not a ListBox, so its content is read and written
    ''' through Text or Lines rather than an Items collection.
    ''' </summary>
    Friend WithEvents ScriptListBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonScript_Save As System.Windows.Forms.Button
    ''' <summary>
    ''' The two parameter boxes and the command box are independent controls, so a handler that
    ''' builds a script line has to read all three and handle any of them being empty.
    ''' </summary>
    Friend WithEvents ComboBoxScript_Parameter2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxScript_Parameter1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Script_Command As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button_Add_Line As System.Windows.Forms.Button
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The two reset buttons and the two pairs of value and max-value labels are separate fields
    ''' per shutter, so any change to one shutter's counter display has to be repeated for the
    ''' other.
    ''' </summary>
    Friend WithEvents Shutter_2_Counter_Reset As System.Windows.Forms.Button
    Friend WithEvents Shutter_1_Counter_Reset As System.Windows.Forms.Button
    Friend WithEvents Label_Shutter_2_Counter_Value As System.Windows.Forms.Label
    Friend WithEvents Label_Shutter_2_Counter_MaxValue As System.Windows.Forms.Label
    Friend WithEvents Label_Shutter_1_Counter_MaxValue As System.Windows.Forms.Label
    Friend WithEvents Label_Shutter_1_Counter_Value As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label_Shutter_Position_In_Degree As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other menu items, this only raises Click and does no work by itself until a handler
    ''' is attached with Handles.
    ''' </summary>
    Friend WithEvents CheckForNewVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriverRegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the Windows Forms timer, so its Tick handler runs on the UI thread and can update
    ''' the controls directly without Invoke. A slow Tick handler freezes the whole window for as
    ''' long as it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Point is a structure, so this starts as (0, 0) rather than Nothing. Assigning it copies the
    ''' coordinates, so later changes to the source point do not affect it.
    ''' </summary>
    Dim ProgresIndicatorLocOrg As Point

    'this is the graph definitions

    ''' <summary>
    ''' The weather station status uses the cloud-sensor status type, so both fields have the same
    ''' members and the same range of values.
    ''' </summary>
    Dim CloudSensorStatus As Weather.TCloudSensorStatus
    Dim WeatherStationStatus As Weather.TCloudSensorStatus
End Class
