' Form1 is split over partial files; this part holds the window's shared counters and arrays, the
' native speech and text functions it can call, and its designer control fields. Data moves
' between the controls, the shared totals and the native calls, which take text plus a timeout and
' report success or return text. Since the totals and OddsReel are Shared, every Form1 instance
' reads and writes the same values.
Imports System.Data.OleDb
Imports System.Data.SqlDbType

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Global Accmilate Information in One Spot "
    ''' <summary>
    ''' A Declare with no Ansi, Unicode or Auto keyword marshals its String arguments as ANSI.
    ''' DapiStart takes an application name and returns a Boolean.
    ''' </summary>
    Private Declare Function DapiStart Lib "vzdapi.dll" (ByVal AppName As String) As Boolean
    ''' <summary>
    ''' Returns an Integer, not a Boolean like the other calls, so a caller must not test its result
    ''' as True or False.
    ''' </summary>
    Private Declare Function DapiStop Lib "vzdapi.dll" () As Integer
    ''' <summary>
    ''' Takes no arguments and returns a Boolean, so it can be checked before calling the other
    ''' functions.
    ''' </summary>
    Private Declare Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    ''' <summary>
    ''' Takes a buffer string, a length and a timeout, and returns its text as a String.
    ''' </summary>
    Private Declare Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    Private Declare Function DapiSpeak Lib "vzdapi.dll" (ByVal txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Works like DapiSpeak, with an extra avatar string passed ahead of the text.
    ''' </summary>
    Private Declare Function DapiESP Lib "vzdapi.dll" (ByVal Avatar As String, ByVal txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Has no As clause, so its type is Object, and it is shared by every instance of the form.
    ''' </summary>
    Public Shared recoverpath
    ''' <summary>
    ''' Round, day and month totals are Integer fields that start at 0 and are shared by every form
    ''' instance.
    ''' </summary>
    Public Shared Total_Round As Integer
    Public Shared Total_Day As Integer
    Public Shared Total_Month As Integer
    ''' <summary>
    ''' Holds Nothing until it is allocated, so code must size it with ReDim or assign an array
    ''' before indexing.
    ''' </summary>
    Public Shared OddsReel() As Integer
    ''' <summary>
    ''' Dim at class level makes this a private instance array. It is Nothing until an array of
    ''' NumericUpDown controls is assigned.
    ''' </summary>
    Dim PayOuts() As NumericUpDown
    ''' <summary>
    ''' Starts at 0 for each new form.
    ''' </summary>
    Private CountDownTimeLeft As Integer
#End Region
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses, and Friend
    ''' opens them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Context menus here are the ContextMenu and MenuItem classes, not ContextMenuStrip.
    ''' </summary>
    Friend WithEvents CM_TieBreaker As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents CH_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Button_pointsround As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

End Class
