Option Explicit On
Imports System
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the controls, native imports and process-wide fields of a Windows Forms window as
    ''' one part of a partial class, so code in other parts of Form1 can reach them by name. Every
    ''' control field is declared WithEvents, which lets handlers elsewhere in the class attach to
    ''' it with Handles clauses and keeps those handlers bound when a new control is assigned to the
    ''' field. The fields hold Nothing until controls are assigned to them, so they must not be used
    ''' before that happens. The Declare functions call into vzdapi.dll at run time, and the Shared
    ''' fields hold state common to every instance of the form.
    ''' </summary>
    Friend WithEvents NUD_A As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Generate As System.Windows.Forms.Button
    Friend WithEvents NUDNoOfLetters As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' CB_Question is a TextBox, whereas CB_Votes is a CheckBox and the CB_Points fields are
    ''' ComboBoxes, so the CB prefix does not tell the control type; this one's content is read and
    ''' written through Text.
    ''' </summary>
    Friend WithEvents CB_Question As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_B As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_C As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NUD_E As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_Recover As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUD_D As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' MenuItem and ContextMenu are the older Windows Forms menu classes; a MenuItem raises Click
    ''' when chosen, and a ContextMenu appears only once it is assigned to a control's ContextMenu
    ''' property or its Show method is called.
    ''' </summary>
    Friend WithEvents MenuItemSettings As System.Windows.Forms.MenuItem
    Friend WithEvents NUD_F As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents NUD_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_G As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button_ExitSettings As System.Windows.Forms.Button
    Friend WithEvents NUD_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents NUD_L As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_J As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button_CountDown As System.Windows.Forms.Button
    Friend WithEvents NUD_K As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button_NotVoted As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NUD_M As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_O As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_SayQuestion As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NUD_N As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_GetVotes As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NUD_P As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_R As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_ListAnswers As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents NUD_Q As System.Windows.Forms.NumericUpDown
    Friend WithEvents ListBoxAnswers As System.Windows.Forms.ListBox
    Friend WithEvents NUD_S As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NUD_T As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents NUD_U As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_NextRound As System.Windows.Forms.Button
    Friend WithEvents NUD_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ListBoxRejected As System.Windows.Forms.ListBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button_GetAnswers As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GB_LetterOdds As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_macro10 As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents LB_Deleted As System.Windows.Forms.ListBox
    Friend WithEvents Button_macro9 As System.Windows.Forms.Button
    Friend WithEvents CB_Votes As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenu5 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves any number of controls; each control's tip text is attached
    ''' through SetToolTip and held by the ToolTip, not by the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents MenuItemEditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents NUD_W As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents Button_pausecountdown As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_start As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop, so Tick
    ''' handlers may touch the controls directly, but a slow handler freezes the window and delays
    ''' later ticks; it raises nothing until Enabled is True or Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBoxanswer As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_exit As System.Windows.Forms.Button
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents NUD_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents NUD_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the NumericUpDown fields, this ComboBox gives its choice as Text or SelectedItem
    ''' rather than a numeric Value, so any numeric use needs a conversion that can fail on empty or
    ''' non-numeric input.
    ''' </summary>
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents Button_pointsround As System.Windows.Forms.Button
    Friend WithEvents NUD_Z As System.Windows.Forms.NumericUpDown
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox

#Region "vz declarations"
    ''' <summary>
    ''' Declare statements with no Ansi, Unicode or Auto modifier marshal strings as ANSI, and the
    ''' DLL is located and loaded on the first call, so if vzdapi.dll cannot be found the failure
    ''' surfaces as a DllNotFoundException at that call rather than when the form starts.
    ''' </summary>
    Private Declare Function DapiStart Lib "vzdapi.dll" (ByVal AppName As String) As Boolean
    Private Declare Function DapiStop Lib "vzdapi.dll" () As Integer
    Private Declare Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    Private Declare Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    ''' <summary>
    ''' DapiStart, DapiIsVZThere, DapiSpeak and DapiESP report their outcome as a Boolean, while
    ''' DapiStop returns an Integer and DapiGetText a String, so callers must check each result
    ''' according to its own type.
    ''' </summary>
    Private Declare Function DapiSpeak Lib "vzdapi.dll" (ByVal txt As String, ByVal Timeout As Integer) As Boolean
    Private Declare Function DapiESP Lib "vzdapi.dll" (ByVal Avatar As String, ByVal txt As String, ByVal Timeout As Integer) As Boolean
#End Region

#Region "Global Declarations"
    ''' <summary>
    ''' Shared fields belong to the class rather than to a form instance, so every Form1 and any
    ''' other code using Form1.recoverpath see a single copy; it is Nothing until assigned, so
    ''' string operations on it before then need a Nothing check.
    ''' </summary>
    Public Shared recoverpath As String
    ''' <summary>
    ''' Starts at zero and, being Shared, keeps its value across every Form1 instance; as an Integer
    ''' it holds values up to 2,147,483,647, and going past that throws an OverflowException unless
    ''' integer overflow checks are turned off.
    ''' </summary>
    Public Shared timeleft As Integer
    ''' <summary>
    ''' One declaration gives all three names the Int32 type, which is the same type as Integer;
    ''' each starts at zero and is shared by every instance of the form.
    ''' </summary>
    Public Shared Total_Round, Total_Day, Total_Month As Int32
#End Region

End Class
