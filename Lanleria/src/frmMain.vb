' Declares the main window's controls and the state it keeps about the tags it handles. Each
' control sits in a Friend WithEvents field, so any method of the class can bind to that control's
' events with a Handles clause. The fields fall into two parallel sets, one suffixed _240 and one
' suffixed _ISO, and each set has its own data text boxes and its own clear, read, write and print
' buttons. The trailing fields hold the tag currently in view and running good and bad tallies,
' and none of them is given a value here.
Imports NorthernApex
Imports System.Threading
Imports System
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Labels in this block carry no behavior; only the text boxes and buttons with a _240 suffix
    ''' hold that set's values and actions.
    ''' </summary>
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtCOB_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtCT10_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtCT9_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtCT8_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtCT7_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtCT6_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' The CRC is split across two separate text boxes, so code that reads or fills it must handle
    ''' both fields together.
    ''' </summary>
    Friend WithEvents txtCRCLSB_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtCRCMSB_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtPulseDelay_240 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These four buttons pair one for one with the four _ISO buttons below: clear, read, write and
    ''' print.
    ''' </summary>
    Friend WithEvents btnClearField_240 As System.Windows.Forms.Button
    Friend WithEvents btnReadTag_240 As System.Windows.Forms.Button
    Friend WithEvents btnWriteTag_240 As System.Windows.Forms.Button
    Friend WithEvents btnPrintScreen_240 As System.Windows.Forms.Button
    ''' <summary>
    ''' This button is named btnReadTagISO, without the underscore its siblings use, so a search on
    ''' the _ISO suffix misses it.
    ''' </summary>
    Friend WithEvents btnReadTagISO As System.Windows.Forms.Button
    Friend WithEvents btnWriteTag_ISO As System.Windows.Forms.Button
    Friend WithEvents btnPrintScreen_ISO As System.Windows.Forms.Button
    Friend WithEvents btnClearField_ISO As System.Windows.Forms.Button
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    ''' <summary>
    ''' Date and time are spread over separate day, month, hour, minute and second boxes rather than
    ''' held in one field.
    ''' </summary>
    Friend WithEvents txtDateDay_ISO As System.Windows.Forms.TextBox
    Friend WithEvents txtDateMonth_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents txtTimeMin_ISO As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeSec_ISO As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeHour_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtLKPS_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents txtTagID_ISO As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The browse button pairs with txtProfile_ISO. Both are distinct from the Save Profile and
    ''' Load Profile menu items declared further down.
    ''' </summary>
    Friend WithEvents btnBrowseProfile_ISO As System.Windows.Forms.Button
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtProfile_ISO As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order says nothing about which of the following text boxes this group box
    ''' contains.
    ''' </summary>
    Friend WithEvents gbB2P0 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaxWatts_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtMaxStep_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents txtCheckSumP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents txtSpare61_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents txtSpare60_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents txtModel_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    ''' <summary>
    ''' The IPL boxes are declared out of numeric order (5, 0, 4, 3, 2, 1), so code that walks them
    ''' should go by name, not by declaration order.
    ''' </summary>
    Friend WithEvents txtIPL5_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents txtIPL0_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtIPL4_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtIPL3_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents txtIPL2_ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtIPL1_ISO As System.Windows.Forms.TextBox
    Friend WithEvents SaveProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The form declares two OpenFileDialog fields, OFD and OpenFileDialog1, alongside a single
    ''' SaveFileDialog.
    ''' </summary>
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The spare boxes of the _240 set are numbered 1 to 7 but declared from 7 down to 1.
    ''' </summary>
    Friend WithEvents txtSpare7_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtSpare6_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtSpare5_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtSpare4_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtSpare3_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSpare2_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSpare1_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtLotNumber_240 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtModelNumber_240 As System.Windows.Forms.TextBox
    Friend WithEvents SetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ReaderTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DP120ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P033ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaudRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicStatus As System.Windows.Forms.PictureBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblGoodTags As System.Windows.Forms.Label
    Friend WithEvents lblBadTags As System.Windows.Forms.Label

    ''' <summary>
    ''' Like any Boolean field without an initializer, it starts as False.
    ''' </summary>
    Public NowReading As Boolean
    ''' <summary>
    ''' Holds tag data of a type from the imported library's ISO 15693 namespace, the standard for
    ''' vicinity RFID cards. It is Nothing until assigned.
    ''' </summary>
    Public ISOTag As NorthernApex.RFID.ISO15693.TagInfo
    Public CurrentTag As String
    ''' <summary>
    ''' TagList holds ULong IDs, while the good and bad lists below hold strings. A value moved
    ''' between them needs a conversion.
    ''' </summary>
    Public TagList As List(Of ULong)
    Public LastTag As String

    ''' <summary>
    ''' CurrentTagType starts at the enum's zero value and CurrentTagID starts at 0. A zero ID
    ''' therefore cannot by itself tell an unread tag from one whose ID really is 0.
    ''' </summary>
    Private CurrentTagType As Globals.TagTypeEnum
    Private CurrentTagID As ULong
    ''' <summary>
    ''' Both counters start at 0. As Integer they reach 2,147,483,647 before one more increment
    ''' overflows.
    ''' </summary>
    Private GoodTagCounter As Integer
    Private BadTagCounter As Integer
    ''' <summary>
    ''' Neither list has an initializer, so each stays Nothing until it is assigned with New.
    ''' Calling Add on it before then throws a NullReferenceException.
    ''' </summary>
    Private GoodTagList As List(Of String)
    Private BadTagList As List(Of String)

End Class
