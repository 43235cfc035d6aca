' Main form behaviour for the tag initializer: on load it resets the entry fields, restores the
' reader-type menu choice from settings, sets up logging, connects the reader and pre-fills the
' 240 tab and the ISO date and time fields. The write button builds a ISO profile from the screen
' and hands it to a modal write dialog while the main timer is paused. Closing the form
' disconnects any connected reader. Small helpers turn entered text into bytes.
Imports NorthernApex.Logger
Imports GardeNix.Lanleria
Imports System.IO
Imports System.Xml.Serialization
Imports GardeNix


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables & Declarations"

#End Region

#Region "Control Events"

    ''' <summary>
    ''' A reader is disconnected and released only if it exists and reports it is connected; a
    ''' reader that is not connected keeps its reference.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Clean up connections
        If ReaderConnPX IsNot Nothing AndAlso ReaderConnPX.IsConnected Then
            ReaderConnPX.Disconnect()
            ReaderConnPX = Nothing
        End If

        If ReaderConnS002 IsNot Nothing AndAlso ReaderConnS002.IsConnected Then
            ReaderConnS002.Disconnect()
            ReaderConnS002 = Nothing
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Only text boxes placed directly inside group boxes on the ISO tab are zeroed; text
            ' boxes nested deeper, or sitting straight on the tab, are left as they are.
            For Each c As Control In tpISO.Controls
                If TypeOf (c) Is GroupBox Then
                    For Each t As Control In c.Controls
                        If TypeOf (t) Is TextBox Then
                            CType(t, TextBox).Text = "0"
                        End If
                    Next
                End If
            Next

            'Clear new tab...
            For Each c As Control In tp240.Controls
                If TypeOf (c) Is TextBox Then
                    CType(c, TextBox).Text = "0"
                End If
            Next

            ' Any saved reader type other than "P033", including an empty setting, checks the
            ' DP120 item, so exactly one of the two menu items is always checked.
            If My.Settings.ReaderType = "P033" Then
                P033ToolStripMenuItem.Checked = True
                DP120ToolStripMenuItem.Checked = False
            Else
                P033ToolStripMenuItem.Checked = False
                DP120ToolStripMenuItem.Checked = True
            End If

            Me.Text = "Lanleria Tag Initializer - Version " & My.Application.Info.Version.ToString

            ' Clearing first keeps loggers from piling up if this runs again; the file logger
            ' records Warning and above, and the debug logger records Verbose output.
            AppLogger.Clear()

            'Add the file logger
            AppLogger.Add(New FileLogger(LogLevel.Warning))

            'Add the debug logger
            AppLogger.Add(New DebugLogger(LogLevel.Verbose))

            AppLogger.LogMsgUncond(LogLevel.Information, "Starting: {0} v{1}", My.Application.Info.Title, My.Application.Info.Version)

            ' The loggers are added before connecting, so messages raised while connecting are
            ' captured.
            ConnectReader()

            'Testing stuff
            Me.txtCOB_240.Text = 1
            ' These fixed values replace the zeros set above on the 240 tab; numbers are converted
            ' to text on assignment.
            Me.txtMaxStep_240.Text = 6
            Me.txtJoulesPerStep_240.Text = 12000
            Me.txtDateDay_240.Text = 1
            Me.txtDateYear_240.Text = 1
            Me.txtDateMonth_240.Text = 1
            Me.txtTimeHour_240.Text = 1
            Me.txtTimeMin_240.Text = 1
            Me.txtTimeSec_240.Text = 1

            Me.txtCT1_240.Text = 2100
            Me.txtCT2_240.Text = 800
            Me.txtCT3_240.Text = 500
            Me.txtCT4_240.Text = 330
            Me.txtCT5_240.Text = 160

            Me.txtSleepTime_240.Text = 120

            Me.txtIPL1_240.Text = 15
            Me.txtIPL2_240.Text = 15
            Me.txtIPL3_240.Text = 15
            Me.txtIPL4_240.Text = 15
            Me.txtipl5_240.Text = 15
            Me.txtIPL6_240.Text = 4


            Me.txtMxDT_240.Text = 21
            Me.txtDeltaT_240.Text = 150
            Me.txtMaxHoldtime_240.Text = 3
            Me.txtSameObjectTime_240.Text = 45
            Me.txtModelNumber_240.Text = 15

            ' Date and time for the ISO tab are filled last, after the reader connection attempt.
            SetDateTime()


        Catch ex As Exception
            ' A failure at any step skips the steps after it and is only logged, not shown to the
            ' user.
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub SetDateTime()
        Try
            ' Now is read again for each field. "yy" gives a two-digit year and "HH" a 24-hour
            ' hour, so 2:05:09 PM fills "14", "05" and "09".
            Me.txtDateYear_ISO.Text = Format(Now, "yy")
            Me.txtDateMonth_ISO.Text = Format(Now, "MM")
            Me.txtDateDay_ISO.Text = Format(Now, "dd")
            Me.txtTimeHour_ISO.Text = Format(Now, "HH")
            Me.txtTimeMin_ISO.Text = Format(Now, "mm")
            Me.txtTimeSec_ISO.Text = Format(Now, "ss")
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Using linear As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                                               Color.AliceBlue, _
                                               Color.Navy, _
                                                     Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(linear, Me.ClientRectangle)
        End Using

    End Sub

    Private Sub tp240_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tp240.Paint
        Using linear As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                                               Color.LightSlateGray, _
                                               Color.DarkSlateBlue, _
                                                     Drawing2D.LinearGradientMode.BackwardDiagonal)
            e.Graphics.FillRectangle(linear, Me.ClientRectangle)
        End Using
    End Sub

    Private Sub tpISO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tpISO.Paint

        Using linear As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                                               Color.CadetBlue, _
                                               Color.SteelBlue, _
                                                     Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(linear, Me.ClientRectangle)
        End Using

    End Sub

#End Region

#Region "Buttons"

    Private Sub btnWriteTag_ISO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteTag_ISO.Click
        Try
            Dim Profile As ProfileDataISO
            ' The timer is paused while the write dialog is open; the Finally block turns it back
            ' on on every exit, including the early return when the user answers No.
            tmrMain.Enabled = False

            'Confirm we have a profile loaded
            If txtProfile_ISO.Text = "" Then
                Dim result As MsgBoxResult = MsgBox("There is no profile loaded, do you want to continue?", MsgBoxStyle.YesNo, "No profile loaded")

                If result = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' When the user continues without a profile, the profile is still built from the
            ' screen and an empty profile name is passed to the dialog.
            Profile = CreateProfileFromScreen_ISO()

            Dim WriteFrm As New frmWriteTags(Profile, txtProfile_ISO.Text)

            ' ShowDialog blocks until the write form closes, after which the form is disposed
            ' right away.
            WriteFrm.ShowDialog()
            WriteFrm.Dispose()

        Catch ex As Exception
            ' Errors are shown to the user and also logged with the full message.
            MsgBox(ex.Message)
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        Finally
            tmrMain.Enabled = True
        End Try
    End Sub

#End Region

#Region "Utility Functions"

    Private Function GetTwoBytes(ByVal str As String) As Byte()
        Try
            Dim theBytes() As Byte
            Dim theShort As Short
            ' The text must be a whole number from -32768 to 32767. Otherwise the conversion
            ' throws, the error is logged and the function returns Nothing.
            theShort = CType(str, Short)
            ' The bytes follow the machine's byte order. On little-endian hardware "300" (0x012C)
            ' gives {&H2C, &H01}.
            theBytes = BitConverter.GetBytes(theShort)
            If theBytes.Length <> 2 Then
                'Problem
            End If
            Return theBytes
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function

    Private Function GetBytes(ByVal Value As Short) As Byte()
        Dim enc As System.Text.UTF8Encoding
        enc = New System.Text.UTF8Encoding()
        Dim bytes() As Byte
        bytes = enc.GetBytes(CInt(Value))
        Return bytes
    End Function

    Private Function GetSingleByte(ByVal str As String) As Byte
        Try
            Dim myByte As Byte
            ' Byte.Parse accepts only 0 to 255, so "256" or "-1" throws. The error is logged and
            ' the function returns 0, which cannot be told apart from a real "0".
            myByte = Byte.Parse(str)
            Return myByte
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function
#End Region

End Class
