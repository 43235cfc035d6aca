' Moves tag profile settings between the form's text boxes and XML files, in two layouts: a 240
' profile and an ISO profile, each with its own tab. Loading shows an open dialog, deserializes
' the file with XmlSerializer and passes the object to a PopulateFields method, which writes each
' value into that tab's text boxes. Saving runs the other way: a CreateProfileFromScreen method
' converts the tab's text boxes into a new profile object, and the save handler serializes it only
' when that object is not Nothing. The name of the tab selected in tcMain when a menu item is
' clicked decides which layout is used.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports GardeNix
Imports NorthernApex.Logger
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes each field of a 240 profile into its text box on the 240 tab as plain ToString text.
    ''' If a property read throws, the outer Catch only logs it and shows nothing to the user. Boxes
    ''' assigned before the failure then hold the new profile while later boxes keep their old text.
    ''' </summary>
    Private Sub PopulateFields_240(ByVal ProfData240 As ProfileData_240)
        Try
            txtLKPS_240.Text = ProfData240.LKPS.ToString
            txtDeltaT_240.Text = ProfData240.DeltaT.ToString
            txtIPL1_240.Text = ProfData240.IPL1.ToString
            txtIPL2_240.Text = ProfData240.IPL2.ToString
            txtIPL3_240.Text = ProfData240.IPL3.ToString
            txtIPL4_240.Text = ProfData240.IPL4.ToString
            txtipl5_240.Text = ProfData240.IPL5.ToString
            txtIPL6_240.Text = ProfData240.IPL6.ToString
            txtIPL7_240.Text = ProfData240.IPL7.ToString
            txtIPL8_240.Text = ProfData240.IPL8.ToString
            txtIPL9_240.Text = ProfData240.IPL9.ToString
            txtIPL10_240.Text = ProfData240.IPL10.ToString
            txtIPL11_240.Text = ProfData240.IPL11.ToString
            txtMaxStep_240.Text = ProfData240.MaxStep.ToString
            txtMaxWatts_240.Text = ProfData240.MaxWatts.ToString
            txtSleepTime_240.Text = ProfData240.SleepTime.ToString
            txtMxDT_240.Text = ProfData240.MaxDT.ToString
            txtPulseDelay_240.Text = ProfData240.PulseDelay.ToString
            txtSameObjectTime_240.Text = ProfData240.SameObject.ToString
            txtJoulesPerStep_240.Text = ProfData240.JoulesPerStep.ToString
            txtDateYear_240.Text = ProfData240.DateYear.ToString
            txtDateMonth_240.Text = ProfData240.DateMonth.ToString
            txtDateDay_240.Text = ProfData240.DateDay.ToString
            txtTimeHour_240.Text = ProfData240.TimeHour.ToString
            txtTimeMin_240.Text = ProfData240.TimeMin.ToString
            txtTimeSec_240.Text = ProfData240.TimeSecond.ToString
            txtCT1_240.Text = ProfData240.CoolingTime1.ToString
            txtCT2_240.Text = ProfData240.CoolingTime2.ToString
            txtCT3_240.Text = ProfData240.CoolingTime3.ToString
            txtCT4_240.Text = ProfData240.CoolingTime4.ToString
            txtCT5_240.Text = ProfData240.CoolingTime5.ToString
            txtCT6_240.Text = ProfData240.CoolingTime6.ToString
            txtCT7_240.Text = ProfData240.CoolingTime7.ToString
            txtCT8_240.Text = ProfData240.CoolingTime8.ToString
            txtCT9_240.Text = ProfData240.CoolingTime9.ToString
            ' A failure reading CoolingTime10 is swallowed here, so txtCT10_240 keeps its previous
            ' text and the remaining fields are still filled.
            Try
            txtCT10_240.Text = ProfData240.CoolingTime10.ToString
            Catch ex As Exception
                Application.DoEvents()
            End Try
            txtCOB_240.Text = ProfData240.COB.ToString
            txtLotNumber_240.Text = ProfData240.LotNumber.ToString
            txtModelNumber_240.Text = ProfData240.ModelNumber.ToString
            txtMaxHoldtime_240.Text = ProfData240.MaxHoldTime.ToString
            txtSpare1_240.Text = ProfData240.Spare1.ToString
            txtSpare2_240.Text = ProfData240.Spare2.ToString
            txtSpare3_240.Text = ProfData240.Spare3.ToString
            txtSpare4_240.Text = ProfData240.Spare4.ToString
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try

    End Sub
    ''' <summary>
    ''' Fills the ISO tab from a deserialized ISO profile. Unlike the 240 version, a failure outside
    ''' the date block is shown in a message box as well as logged.
    ''' </summary>
    Private Sub PopulateFields_ISO(ByVal PDIso As ProfileDataISO)
        Try
            txtCOB_ISO.Text = PDIso.COB.ToString
            txtMaxStep_ISO.Text = PDIso.MaxStep.ToString
            txtJoulesPerStep_ISO.Text = PDIso.JoulesPerStep.ToString
            ' The six date and time reads share one Try. If any of them throws, for example
            ' DateDay after DateYear and DateMonth have already been written, all six boxes are
            ' overwritten with the current local date and time, and a note appears in the status
            ' strip.
            Try
                txtDateYear_ISO.Text = PDIso.DateYear.ToString
                txtDateMonth_ISO.Text = PDIso.DateMonth.ToString
                txtDateDay_ISO.Text = PDIso.DateDay.ToString
                txtTimeHour_ISO.Text = PDIso.TimeHour.ToString
                txtTimeMin_ISO.Text = PDIso.TimeMin.ToString
                txtTimeSec_ISO.Text = PDIso.TimeSec.ToString
            Catch ex As Exception
                txtDateYear_ISO.Text = Now.Year.ToString
                txtDateMonth_ISO.Text = Now.Month.ToString
                txtDateDay_ISO.Text = Now.Day.ToString
                txtTimeHour_ISO.Text = Now.Hour.ToString
                txtTimeMin_ISO.Text = Now.Minute.ToString
                txtTimeSec_ISO.Text = Now.Second.ToString
                tsslMessage.Text = "Error with BCD values.  Defaulting date and time to current"
            End Try
            txtLKPS_ISO.Text = PDIso.LKPS.ToString

            ' CoolingTime is indexed 1 through 10, while IPL below is indexed 0 through 5.
            ' CreateProfileFromScreen_ISO writes back with the same indexes.
            txtCoolTime1_ISO.Text = PDIso.CoolingTime(1).ToString
            txtCoolTime2_ISO.Text = PDIso.CoolingTime(2).ToString
            txtCoolTime3_ISO.Text = PDIso.CoolingTime(3).ToString
            txtCoolTime4_ISO.Text = PDIso.CoolingTime(4).ToString
            txtCoolTime5_ISO.Text = PDIso.CoolingTime(5).ToString
            txtCoolTime6_ISO.Text = PDIso.CoolingTime(6).ToString
            txtCoolTime7_ISO.Text = PDIso.CoolingTime(7).ToString
            txtCoolTime8_ISO.Text = PDIso.CoolingTime(8).ToString
            txtCoolTime9_iso.Text = PDIso.CoolingTime(9).ToString
            txtCoolTime10_ISO.Text = PDIso.CoolingTime(10).ToString
            txtSleepTime_ISO.Text = PDIso.SleepTime.ToString

            txtPulseDelay_ISO.Text = PDIso.PulseDelay.ToString
            txtIPL0_ISO.Text = PDIso.IPL(0).ToString
            txtIPL1_ISO.Text = PDIso.IPL(1).ToString
            txtIPL2_ISO.Text = PDIso.IPL(2).ToString
            txtIPL3_ISO.Text = PDIso.IPL(3).ToString
            txtIPL4_ISO.Text = PDIso.IPL(4).ToString
            txtIPL5_ISO.Text = PDIso.IPL(5).ToString
            txtDeltaT_ISO.Text = PDIso.DeltaT.ToString
            txtMaxWatts_ISO.Text = PDIso.MaxWatts.ToString
            txtMXDT_ISO.Text = PDIso.MxDt.ToString
            txtMaxHoldtime_ISO.Text = PDIso.MaxHoldTime.ToString
            txtSameObject_ISO.Text = PDIso.SameObject.ToString
            txtModel_ISO.Text = PDIso.Model.ToString
        Catch ex As Exception
            MsgBox("Error while loading profile:  " + Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try

    End Sub
    ''' <summary>
    ''' Builds a 240 profile from the text boxes. CByte, CShort and CInt throw on non-numeric or
    ''' out-of-range text, so "256" in a byte field fails. Any failure shows the message, logs it
    ''' and makes the function return Nothing. Callers must check for Nothing before using the
    ''' result.
    ''' </summary>
    Private Function CreateProfileFromScreen_240() As ProfileData_240
        Dim pd As New ProfileData_240(128)
        Try
            pd.LKPS = CByte(txtLKPS_240.Text)
            pd.TimeHour = CByte(txtTimeHour_240.Text)
            pd.TimeMin = CByte(txtTimeMin_240.Text)
            pd.TimeSecond = CByte(txtTimeSec_240.Text)
            pd.DateYear = CByte(txtDateYear_240.Text)
            pd.DateMonth = CByte(txtDateMonth_240.Text)
            pd.DateDay = CByte(txtDateDay_240.Text)
            pd.DeltaT = CByte(txtDeltaT_240.Text)
            pd.IPL1 = CByte(txtIPL1_240.Text)
            pd.IPL2 = CByte(txtIPL2_240.Text)
            pd.IPL3 = CByte(txtIPL3_240.Text)
            pd.IPL4 = CByte(txtIPL4_240.Text)
            pd.IPL5 = CByte(txtipl5_240.Text)
            pd.IPL6 = CByte(txtIPL6_240.Text)
            pd.IPL7 = CByte(txtIPL7_240.Text)
            pd.IPL8 = CByte(txtIPL8_240.Text)
            pd.IPL9 = CByte(txtIPL9_240.Text)

            pd.IPL10 = CByte(txtIPL10_240.Text)
            pd.IPL11 = CByte(txtIPL11_240.Text)

            pd.MaxStep = CByte(txtMaxStep_240.Text)
            pd.MaxWatts = CByte(txtMaxWatts_240.Text)
            pd.SleepTime = CByte(txtSleepTime_240.Text)
            pd.MaxDT = CByte(txtMxDT_240.Text)
            pd.PulseDelay = CByte(txtPulseDelay_240.Text)
            pd.SameObject = CByte(txtSameObjectTime_240.Text)
            ' JoulesPerStep and the ten cooling times are converted as Short, so they accept
            ' -32768 to 32767 rather than the 0 to 255 range of the byte fields.
            pd.JoulesPerStep = CShort(txtJoulesPerStep_240.Text)
            pd.CoolingTime1 = CShort(txtCT1_240.Text)
            pd.CoolingTime2 = CShort(txtCT2_240.Text)
            pd.CoolingTime3 = CShort(txtCT3_240.Text)
            pd.CoolingTime4 = CShort(txtCT4_240.Text)
            pd.CoolingTime5 = CShort(txtCT5_240.Text)
            pd.CoolingTime6 = CShort(txtCT6_240.Text)
            pd.CoolingTime7 = CShort(txtCT7_240.Text)
            pd.CoolingTime8 = CShort(txtCT8_240.Text)
            pd.CoolingTime9 = CShort(txtCT9_240.Text)
            pd.CoolingTime10 = CShort(txtCT10_240.Text)
            pd.COB = CByte(txtCOB_240.Text)
            pd.LotNumber = CByte(txtLotNumber_240.Text)
            ' ModelNumber and TagID are the only Integer conversions. TagID is read from
            ' txtTagID_240, which PopulateFields_240 never fills, so it keeps whatever the box
            ' already held.
            pd.ModelNumber = CInt(txtModelNumber_240.Text)
            pd.TagID = CInt(txtTagID_240.Text)
            pd.MaxHoldTime = CByte(txtMaxHoldtime_240.Text)
            pd.Spare1 = CByte(txtSpare1_240.Text)
            pd.Spare2 = CByte(txtSpare2_240.Text)
            pd.Spare3 = CByte(txtSpare3_240.Text)
            pd.Spare4 = CByte(txtSpare4_240.Text)
            Return pd
        Catch ex As Exception
            MsgBox(ex.Message)
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))

        End Try
    End Function
    ''' <summary>
    ''' Builds an ISO profile from the ISO tab and adds a checksum computed from the current tag ID
    ''' and the date and time fields. As in the 240 version, any conversion failure is shown and
    ''' logged, and the function returns Nothing.
    ''' </summary>
    Private Function CreateProfileFromScreen_ISO() As ProfileDataISO
        Dim pd As New ProfileDataISO
        Dim TagIDBytes() As Byte
        Dim serialNumArray(7) As Byte

        Try
            pd.COB = CByte(txtCOB_ISO.Text)
            pd.MaxStep = CByte(txtMaxStep_ISO.Text)
            ' JoulesPerStep and the cooling times use CUShort, so a negative entry throws instead
            ' of being stored.
            pd.JoulesPerStep = CUShort(txtJoulesPerStep_ISO.Text)
            pd.DateYear = CByte(txtDateYear_ISO.Text)
            pd.DateMonth = CByte(txtDateMonth_ISO.Text)
            pd.DateDay = CByte(txtDateDay_ISO.Text)
            pd.TimeHour = CByte(txtTimeHour_ISO.Text)
            pd.TimeMin = CByte(txtTimeMin_ISO.Text)
            pd.TimeSec = CByte(txtTimeSec_ISO.Text)
            pd.LKPS = CByte(txtLKPS_ISO.Text)
            pd.CoolingTime(1) = CUShort(txtCoolTime1_ISO.Text)
            pd.CoolingTime(2) = CUShort(txtCoolTime2_ISO.Text)
            pd.CoolingTime(3) = CUShort(txtCoolTime3_ISO.Text)
            pd.CoolingTime(4) = CUShort(txtCoolTime4_ISO.Text)
            pd.CoolingTime(5) = CUShort(txtCoolTime5_ISO.Text)
            pd.CoolingTime(6) = CUShort(txtCoolTime6_ISO.Text)
            pd.CoolingTime(7) = CUShort(txtCoolTime7_ISO.Text)
            pd.CoolingTime(8) = CUShort(txtCoolTime8_ISO.Text)
            pd.CoolingTime(9) = CUShort(txtCoolTime9_iso.Text)
            pd.CoolingTime(10) = CUShort(txtCoolTime10_ISO.Text)
            pd.SleepTime = CByte(txtSleepTime_ISO.Text)
            ' PulseDelay gets the raw text with no explicit conversion. The conversion to the
            ' property's type happens implicitly, so bad text still throws and is caught below.
            pd.PulseDelay = txtPulseDelay_ISO.Text
            pd.IPL(0) = CByte(txtIPL0_ISO.Text)
            pd.IPL(1) = CByte(txtIPL1_ISO.Text)
            pd.IPL(2) = CByte(txtIPL2_ISO.Text)
            pd.IPL(3) = CByte(txtIPL3_ISO.Text)
            pd.IPL(4) = CByte(txtIPL4_ISO.Text)
            pd.IPL(5) = CByte(txtIPL5_ISO.Text)
            pd.DeltaT = CByte(txtDeltaT_ISO.Text)
            pd.MaxWatts = CByte(txtMaxWatts_ISO.Text)
            pd.MxDt = CByte(txtMXDT_ISO.Text)
            pd.MaxHoldTime = CByte(txtMaxHoldtime_ISO.Text)
            pd.SameObject = CByte(txtSameObject_ISO.Text)
            pd.Model = CByte(txtModel_ISO.Text)
            ' The Spare boxes are never filled by PopulateFields_ISO, so after a load they keep
            ' their earlier contents and those values are saved.
            pd.Spare40 = CByte(txtSpare40_ISO.Text)
            pd.Spare41 = CByte(txtSpare41_ISO.Text)
            pd.Spare42 = CByte(txtSpare42_ISO.Text)
            pd.Spare43 = CByte(txtSpare43_ISO.Text)
            pd.Spare44 = CByte(txtSpare44_ISO.Text)
            pd.Spare45 = CByte(txtSpare45_ISO.Text)
            pd.Spare60 = CByte(txtSpare60_ISO.Text)
            pd.Spare61 = CByte(txtSpare61_ISO.Text)
            ' Its length comes from GetBytes for CurrentTagID's type. Byte order follows
            ' BitConverter.IsLittleEndian.
            TagIDBytes = BitConverter.GetBytes(CurrentTagID)
            ' The date and time are read again from the same boxes that set pd's fields above, so
            ' the checksum matches the stored values. serialNumArray has eight elements, and
            ' elements 6 and 7 stay zero.
            serialNumArray(0) = CByte(txtDateYear_ISO.Text)
            serialNumArray(1) = CByte(txtDateMonth_ISO.Text)
            serialNumArray(2) = CByte(txtDateDay_ISO.Text)
            serialNumArray(3) = CByte(txtTimeHour_ISO.Text)
            serialNumArray(4) = CByte(txtTimeMin_ISO.Text)
            serialNumArray(5) = CByte(txtTimeSec_ISO.Text)

            pd.SerialNumberCheckSum = Globals.GetSerialNumberCheckSum(TagIDBytes, serialNumArray)
            Return pd
        Catch ex As Exception
            MsgBox(ex.Message)
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))

        End Try

    End Function
    ''' <summary>
    ''' Converts COB and every TextBox on the ISO tab except the profile path box with CInt. The
    ''' first non-numeric or overflowing entry ends the loop and is shown in a message box and
    ''' logged.
    ''' </summary>
    Private Function ValidateFields_ISO() As String
        Dim pdValue As Int32
        Dim ctrlValue As Int32
        Try
            pdValue = CInt(txtCOB_ISO.Text)
            If pdValue > Int16.MaxValue Then

            End If
            For Each item As Control In tpISO.Controls
                If TypeOf item Is TextBox Then
                    If item.Name <> "txtProfile_ISO" Then
                        ctrlValue = CInt(item.Text)
                        If ctrlValue > Int16.MaxValue Then

                        End If
                    End If
                End If


            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))

        End Try

    End Function

    ''' <summary>
    ''' Asks for a target XML file and serializes the profile from the selected tab into it.
    ''' </summary>
    Private Sub SaveProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProfileToolStripMenuItem.Click
        Try
            Dim x As XmlWriter
            Dim out As ProfileData_240
            Dim outISO As ProfileDataISO
            Dim SerializerOut As XmlSerializer
            Dim SerializerOutISO As XmlSerializer
            Try
                SFD.Filter = "XML Files(*.xml)|*.xml"
                SFD.InitialDirectory = Application.StartupPath
                ' Cancelling the dialog, or closing it with no name, shows a prompt and writes
                ' nothing.
                If SFD.ShowDialog() <> DialogResult.OK OrElse SFD.FileName = "" Then
                    MsgBox("You must select a file")
                    Exit Sub
                End If
                Try
                    ' The active tab decides which profile type is written. The file is created
                    ' only once the screen values have converted, so a conversion error leaves an
                    ' existing file as it was. Any other tab writes nothing.
                    Select Case tcMain.SelectedTab.Name
                        Case "tp240"
                            out = CreateProfileFromScreen_240()
                            If out Is Nothing Then Exit Sub
                            ' The writer is created only after the profile built successfully. It
                            ' stays open until the Finally block closes it, and that close flushes
                            ' the XML to disk.
                            x = XmlWriter.Create(SFD.FileName)
                            SerializerOut = New XmlSerializer(GetType(ProfileData_240))
                            SerializerOut.Serialize(x, out)
                        Case "tpISO"
                            outISO = CreateProfileFromScreen_ISO()
                            If outISO Is Nothing Then Exit Sub
                            x = XmlWriter.Create(SFD.FileName)
                            SerializerOutISO = New XmlSerializer(GetType(ProfileDataISO))
                            SerializerOutISO.Serialize(x, outISO)

                    End Select

                Catch ex As Exception
                    ' Errors while serializing are shown here but, unlike the outer handler, not
                    ' logged.
                    MsgBox(ex.Message)
                Finally
                    ' x starts as Nothing because it is a local, so this check also covers a tab
                    ' that matched no case or a profile that came back Nothing.
                    If x IsNot Nothing Then x.Close()
                    x = Nothing
                End Try
            Catch ex As Exception
                MsgBox(Utilities.getFullErrorMessage(ex))
                AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
            End Try
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Loads an ISO profile from a user-chosen XML file into the ISO tab.
    ''' </summary>
    Private Sub LoadProfile_ISO()
        Dim deSerializer As XmlSerializer
        Dim r As StreamReader
        Dim in_data As ProfileDataISO
        Try

            OFD.Filter = "Text Files(*.xml)|*.xml"
            OFD.InitialDirectory = Application.StartupPath
            ' A cancelled dialog clears FileName, so the StreamReader constructor below throws on
            ' the empty path. The Catch then reports it, and the fields are left as they were.
            If OFD.ShowDialog() <> DialogResult.OK Then OFD.FileName = ""
            deSerializer = New XmlSerializer(GetType(ProfileDataISO))
            r = New StreamReader(OFD.FileName)
            ' XmlSerializer throws InvalidOperationException when the file's root element is not a
            ' ProfileDataISO, for example when a 240 profile is chosen.
            in_data = DirectCast(deSerializer.Deserialize(r), ProfileDataISO)
            ' The path box is updated only after deserialization succeeded, so a failed load
            ' leaves the previous file name showing.
            txtProfile_ISO.Text = OFD.FileName
            PopulateFields_ISO(in_data)
            AppLogger.LogMsgUncond(LogLevel.Information, "Loaded profile from {0}", OFD.FileName)
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, "Error loading ISO profile:  {0}", ex.Message)
            MsgBox(Utilities.getFullErrorMessage(ex))

        Finally
            ' The reader is closed whether or not the load succeeded. It is Nothing when the
            ' constructor itself failed.
            If r IsNot Nothing Then
                r.Close()
            End If
            r = Nothing
            deSerializer = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads a 240 profile from a user-chosen XML file. Failures, and a cancelled dialog, are shown
    ''' and logged, and the fields keep their previous values.
    ''' </summary>
    Private Sub LoadProfile_240()
        Dim deSerializer As XmlSerializer
        Dim r As StreamReader
        Dim in_data As ProfileData_240
        Try

            OFD.Filter = "Text Files(*.xml)|*.xml"
            OFD.InitialDirectory = Application.StartupPath
            If OFD.ShowDialog() <> DialogResult.OK Then OFD.FileName = ""
            deSerializer = New XmlSerializer(GetType(ProfileData_240))
            r = New StreamReader(OFD.FileName)
            ' A file saved from the ISO tab has a different root element and fails here, which
            ' produces the wrong-tag-type message below.
            in_data = DirectCast(deSerializer.Deserialize(r), ProfileData_240)
            ' As in the ISO loader, the path box changes only after the file parsed as a 240
            ' profile.
            txtProfile_240.Text = OFD.FileName
            PopulateFields_240(in_data)
            AppLogger.LogMsgUncond(LogLevel.Information, "Loaded profile from {0}", OFD.FileName)
        Catch ex As Exception
            MsgBox("There was an error opening this Profile.  Most likely cause for this error would be that it is a profile for the wrong type of tag.  " + vbCrLf + Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error Loading 240 Profile:  {0}", ex.Message)
        Finally
            ' Closing in Finally releases the file even when deserialization throws.
            If r IsNot Nothing Then
                r.Close()
            End If
            r = Nothing
            deSerializer = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Any tab other than tp240 loads an ISO profile. The save handler, by contrast, writes nothing
    ''' for a tab other than the two profile tabs.
    ''' </summary>
    Private Sub LoadProfileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadProfileToolStripMenuItem.Click
        If tcMain.SelectedTab.Name = "tp240" Then
            LoadProfile_240()
        Else
            LoadProfile_ISO()
        End If
    End Sub
End Class
