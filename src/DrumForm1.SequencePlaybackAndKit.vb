' Plays a nine-channel drum pattern on a background worker and manages the sample kit that feeds
' those channels, all through the BASS audio library. DoWork walks SequencePatternArray step by
' step and busy-waits on StopWatch1 until each step's absolute time. It then restarts every
' channel whose step value is above zero, at that value's share of the channel's master volume,
' while ProgressChanged and RunWorkerCompleted update and restore the form. The volume sliders set
' those master volumes, the sample textboxes load single samples, and the kit loader reads a kit
' file into KitArray and rebuilds PlayChannel1-9. Form fields such as Counter, FileName1, KitPath
' and the PlayChannel handles are shared between these handlers, and the colour BackGroundColor2
' marks an unsaved kit change.
Imports Un4seen.Bass

Partial Public Class DrumForm1
    Inherits Form

    'Background worker #2 when updating the step sequencer
    ' where each pattern string contains 9 numbers 0-5 separated by dots - Volume

    '************** DO WORK ***********************
    Private Sub BackGroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundWorker2.DoWork

        ' Counter, StopWatchMs and MsTotal are zeroed so each run times its steps from the start,
        ' against a stopwatch that RunWorkerCompleted left reset.
        Dim I As Integer
        Counter = 0
        StopWatchMs = 0
        MsTotal = 0
        StopWatch1.Start()

        ' The outer loop has no exit condition of its own; the only way out is the cancellation
        ' check inside the wait loop below.
        Do                                                                                  ' Repeat the pattern until the worker is cancelled
            ' The bound is inclusive, so SequencePatternArray must hold an entry at index
            ' SequencePatternArrayLength.
            For I = 0 To SequencePatternArrayLength
                SequencePatternDataString = SequencePatternArray(I)                             ' take each pattern string from the pattern array - String contains 9 volume values (0-8) for each channel
                ' Each entry must split into at least nine fields or the indexing below throws; a
                ' field that Val cannot read as a number gives 0 and leaves that channel silent
                ' for the step.
                SequencePatternDataArray = Split(SequencePatternDataString, ".")                ' Split pattern into 9 values
                ' Counter is never reset between passes of the pattern, so step targets stay
                ' absolute from the start of playback and lateness in one step does not carry into
                ' the next.
                Counter = Counter + 1                                                           ' Counter counts each beat step timing that has lapsed
                ' The target is compared with StopWatch1.ElapsedTicks below, so MSTicks has to be
                ' the length of one step in stopwatch ticks; with MSTicks = 1000 the third step
                ' waits until at least 3000 ticks have passed.
                StopWatchMs = Counter * MSTicks                                              ' check the current time in milliseconds (m/s thousandths)
                ' The loop spins without sleeping, re-reading the stopwatch until it passes the
                ' step target. Cancellation is polled only in here, so a step whose time has
                ' already passed plays without a check.
                Do While MsTotal <= StopWatchMs                                             ' if the current time equals the step time in m/s then play a note
                    MsTotal = StopWatch1.ElapsedTicks                                           ' check the current stopwatch time in ticks
                    If BackGroundWorker2.CancellationPending Then                               ' If stop button pressed cancel worker
                        ' Leaving DoWork ends the run, and RunWorkerCompleted then stops and
                        ' resets the stopwatch.
                        Exit Sub
                    End If
                Loop

                ' Each of the nine blocks follows one rule: field k drives PlayChannel k+1, with
                ' volume field / 5 times that channel's master volume, so 5 plays at the full
                ' master level. A field of 3 with a master of 0.8 gives 3 / 5 * 0.8 = 0.48; zero
                ' or negative skips the channel.
                If Val(SequencePatternDataArray(0)) > 0 Then ' Playback lines 1-9 from the array - build array that controls each filled in cell and only plays a note per cell
                    Volume1 = Val(SequencePatternDataArray(0)) / 5 * Ch1MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel1, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    ' Passing True restarts the channel from the beginning, so a hit that is still
                    ' ringing is cut off and retriggered rather than layered.
                    Bass.BASS_ChannelPlay(PlayChannel1, True)
                End If
                If Val(SequencePatternDataArray(1)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(1)) / 5 * Ch2MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel2, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel2, True)
                End If
                If Val(SequencePatternDataArray(2)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(2)) / 5 * Ch3MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel3, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel3, True)
                End If
                If Val(SequencePatternDataArray(3)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(3)) / 5 * Ch4MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel4, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel4, True)
                End If
                If Val(SequencePatternDataArray(4)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(4)) / 5 * Ch5MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel5, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel5, True)
                End If
                If Val(SequencePatternDataArray(5)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(5)) / 5 * Ch6MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel6, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel6, True)
                End If
                If Val(SequencePatternDataArray(6)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(6)) / 5 * Ch7MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel7, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel7, True)
                End If
                If Val(SequencePatternDataArray(7)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(7)) / 5 * Ch8MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel8, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel8, True)
                End If
                If Val(SequencePatternDataArray(8)) > 0 Then
                    Volume1 = Val(SequencePatternDataArray(8)) / 5 * Ch9MasterVolume
                    Bass.BASS_ChannelSetAttribute(PlayChannel9, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel9, True)
                End If
                ' The step index, not a percentage, is reported, so ProgressBarPlay's Maximum must
                ' be at least SequencePatternArrayLength or setting Value in ProgressChanged
                ' throws.
                BackGroundWorker2.ReportProgress(I) ' Update the progress bar on the main form

            Next I
        Loop
    End Sub
    '************** PROGESS CHANGE ****************
    Private Sub BackGroundWorker2_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackGroundWorker2.ProgressChanged
        ' BackgroundWorker raises ProgressChanged on the UI thread, which is why the bar is set
        ' here and not from DoWork.
        ProgressBarPlay.Value = e.ProgressPercentage
    End Sub

    '************** RUN COMPLETE ******************
    Private Sub BackGroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackGroundWorker2.RunWorkerCompleted
        ' Stopwatch.Start in DoWork resumes from any time already accumulated, so the Reset below
        ' is what lets the next run's ElapsedTicks begin at zero.
        StopWatch1.Stop()
        RestoreControlStates()
        StopWatch1.Reset()
        BackGroundWorker2.Dispose()

    End Sub

    ' ****************** Individual channel volume control from main form  **********************

    Private Sub Volume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCH1Volume.Scroll, tbCH2Volume.Scroll, tbCH3Volume.Scroll, tbCH4Volume.Scroll, tbCH5Volume.Scroll, tbCH6Volume.Scroll, tbCH7Volume.Scroll, tbCH8Volume.Scroll, tbCH9Volume.Scroll
        ' Each slider's Tag holds its channel number 1-9 as text; 10 is accepted and ignored, and
        ' any other tag is logged to f4's text box.
        Dim track As TrackBar = CType(sender, TrackBar)                                     ' Specify scroll track bar 0 - 100
        Dim TAG1 As String = CType(track.Tag, String)                                       ' Load tag property value from slider
        Select Case TAG1
            Case 1 ' Channel 1
                ' The 0-100 slider becomes a BASS volume of 0.0-1.0. At 75 the channel is set to
                ' 0.75 at once and 0.75 is stored as its master, so a step value of 4 later plays
                ' at 4 / 5 * 0.75 = 0.6. The playback worker overwrites this attribute at the
                ' channel's next hit.
                Bass.BASS_ChannelSetAttribute(PlayChannel1, BASSAttribute.BASS_ATTRIB_VOL, (tbCH1Volume.Value / 100))
                Ch1MasterVolume = tbCH1Volume.Value / 100
                LabelCh1Volume.Text = "Volume: " & tbCH1Volume.Value.ToString & "%" ' update % slider value title
            Case 2 ' Channel 2
                Bass.BASS_ChannelSetAttribute(PlayChannel2, BASSAttribute.BASS_ATTRIB_VOL, (tbCH2Volume.Value / 100))
                Ch2MasterVolume = tbCH2Volume.Value / 100
                LabelCh2Volume.Text = "Volume: " & tbCH2Volume.Value.ToString & "%" ' update % slider value title
            Case 3 ' Channel 3
                Bass.BASS_ChannelSetAttribute(PlayChannel3, BASSAttribute.BASS_ATTRIB_VOL, (tbCH3Volume.Value / 100))
                Ch3MasterVolume = tbCH3Volume.Value / 100
                LabelCh3Volume.Text = "Volume: " & tbCH3Volume.Value.ToString & "%" ' update % slider value title
            Case 4 ' Channel 4
                Bass.BASS_ChannelSetAttribute(PlayChannel4, BASSAttribute.BASS_ATTRIB_VOL, (tbCH4Volume.Value / 100))
                Ch4MasterVolume = tbCH4Volume.Value / 100
                LabelCh4Volume.Text = "Volume: " & tbCH4Volume.Value.ToString & "%" ' update % slider value title
            Case 5 ' Channel 5
                Bass.BASS_ChannelSetAttribute(PlayChannel5, BASSAttribute.BASS_ATTRIB_VOL, (tbCH5Volume.Value / 100))
                Ch5MasterVolume = tbCH5Volume.Value / 100
                LabelCh5Volume.Text = "Volume: " & tbCH5Volume.Value.ToString & "%" ' update % slider value title
            Case 6 ' Channel 6
                Bass.BASS_ChannelSetAttribute(PlayChannel6, BASSAttribute.BASS_ATTRIB_VOL, (tbCH6Volume.Value / 100))
                Ch6MasterVolume = tbCH6Volume.Value / 100
                LabelCh6Volume.Text = "Volume: " & tbCH6Volume.Value.ToString & "%" ' update % slider value title
            Case 7 ' Channel 7
                Bass.BASS_ChannelSetAttribute(PlayChannel7, BASSAttribute.BASS_ATTRIB_VOL, (tbCH7Volume.Value / 100))
                Ch7MasterVolume = tbCH7Volume.Value / 100
                LabelCh7Volume.Text = "Volume: " & tbCH7Volume.Value.ToString & "%" ' update % slider value title
            Case 8 ' Channel 8
                Bass.BASS_ChannelSetAttribute(PlayChannel8, BASSAttribute.BASS_ATTRIB_VOL, (tbCH8Volume.Value / 100))
                Ch8MasterVolume = tbCH8Volume.Value / 100
                LabelCh8Volume.Text = "Volume: " & tbCH8Volume.Value.ToString & "%" ' update % slider value title
            Case 9 ' Channel 9
                Bass.BASS_ChannelSetAttribute(PlayChannel9, BASSAttribute.BASS_ATTRIB_VOL, (tbCH9Volume.Value / 100))
                Ch9MasterVolume = tbCH9Volume.Value / 100
                LabelCh9Volume.Text = "Volume: " & tbCH9Volume.Value.ToString & "%" ' update % slider value title
            Case 10 ' Reserved for "ALL CHANNELS"
            Case Else
                f4.TextBox1.AppendText("Error: Volume slider tag error" & vbCrLf)
        End Select
    End Sub

    ' ************* Load current kit channel info when clicked  *************************
    Private Sub RadioButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonCH1.Click, RadioButtonCH2.Click, RadioButtonCH3.Click, RadioButtonCH4.Click, RadioButtonCH5.Click, RadioButtonCH6.Click, RadioButtonCH7.Click, RadioButtonCH8.Click, RadioButtonCH9.Click
        ' The Tag 1-9 picks which PlayChannel handle to inspect; for tag 10 or an unknown tag
        ' DisplayChannel keeps the handle chosen last, and the report below still runs.
        Dim RadioSelect As RadioButton = CType(sender, RadioButton)                     ' Specify the clicked radio button
        Dim TAG1 As String = CType(RadioSelect.Tag, String)                   ' Load tag property value from radio button
        Dim ChannelInfo = New BASS_CHANNELINFO()
        Dim ChannelLength As Long
        Dim ChannelPosition As Long
        Dim ChannelLengthTime As Double
        Select Case TAG1
            Case 1
                DisplayChannel = PlayChannel1
            Case 2
                DisplayChannel = PlayChannel2
            Case 3
                DisplayChannel = PlayChannel3
            Case 4
                DisplayChannel = PlayChannel4
            Case 5
                DisplayChannel = PlayChannel5
            Case 6
                DisplayChannel = PlayChannel6
            Case 7
                DisplayChannel = PlayChannel7
            Case 8
                DisplayChannel = PlayChannel8
            Case 9
                DisplayChannel = PlayChannel9
            Case 10
            Case Else
                f4.TextBox1.AppendText("Error: Radio button Tag error" & vbCrLf)
        End Select
        f4.TextBox1.AppendText("Channel " & TAG1 & " - " & KitArray(TAG1) & vbCrLf) ' Show file name of sample
        Bass.BASS_ChannelGetInfo(DisplayChannel, ChannelInfo)
        f4.TextBox1.AppendText("Channel info = " & ChannelInfo.ToString & vbCrLf)
        ' length in bytes
        ChannelLength = Bass.BASS_ChannelGetLength(DisplayChannel)
        f4.TextBox1.AppendText("Length = " & ChannelLength & vbCrLf)
        ' the channel's position
        ChannelPosition = Bass.BASS_ChannelGetPosition(DisplayChannel)
        f4.TextBox1.AppendText("Position = " & ChannelPosition & vbCrLf)
        ' the total time length
        ChannelLengthTime = Bass.BASS_ChannelBytes2Seconds(DisplayChannel, ChannelLength)
        ' Total Time comes from converting the byte length with the channel's own format, so the
        ' same byte count gives a different time for a different sample rate or channel count.
        f4.TextBox1.AppendText("Total Time = " & ChannelLengthTime & vbCrLf)
        f4.TextBox1.AppendText(ChannelInfo.flags.ToString() & vbCrLf & vbCrLf)
    End Sub


    ' ********************** SAMPLE CHANNELS ***********************************
    ' Code to select a sample file per channel
    Private Sub TextBoxSampleClick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSample1Name.Click, TextBoxSample2Name.Click, TextBoxSample3Name.Click, TextBoxSample4Name.Click, TextBoxSample5Name.Click, TextBoxSample6Name.Click, TextBoxSample7Name.Click, TextBoxSample8Name.Click, TextBoxSample9Name.Click

        Dim Sampleloader As New OpenFileDialog
        Sampleloader.RestoreDirectory = True
        Sampleloader.InitialDirectory = InitialSampleDirectory
        Sampleloader.Filter = "Sample files (*.wav;*.ogg)|*.wav;*.ogg"
        Sampleloader.Title = "Load a sample file"
        If Sampleloader.ShowDialog() = DialogResult.OK Then
            Try
                ' FileName1 and SamplePath are form fields set here, before DecodeSamples runs in
                ' the Select below; SamplePath is also stored per channel in SamplePathArray.
                FileName1 = Sampleloader.FileName ''  Send filename to be opened 
                SamplePath = System.IO.Path.GetDirectoryName(Sampleloader.FileName) & "\"
                Sampleloader.InitialDirectory = SamplePath
            Catch myerror As Exception
                MessageBox.Show("Error: Cannot read sample file - " & SampleFile & vbCrLf & myerror.Message)
                Exit Sub
            End Try
            ' Only the bare file name goes to the textbox and KitArray, while the folder is kept
            ' apart in SamplePathArray.
            SampleFileName = System.IO.Path.GetFileName(Sampleloader.FileName)
            TicksInfo()
            Dim b As TextBox = CType(sender, TextBox) 'Translate the appropriate sender into a textbox so we can control it.
            ' The textbox's Tag 1-9 selects the channel slot; tag 10 does nothing, and any other
            ' tag is logged and leaves the sub before the kit is marked changed.
            Dim TAG1 As String = b.Tag ' Set tag from text label
            Select Case TAG1
                Case 1
                    ' Every case decodes through DecodeSamples and then takes its channel from
                    ' Sample1, so whatever Sample1 holds at that moment becomes this channel's
                    ' sound. The slot index in KitArray and SamplePathArray matches the channel
                    ' number.
                    DecodeSamples()
                    PlayChannel1 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(1) = SampleFileName
                    SamplePathArray(1) = SamplePath
                    TextBoxSample1Name.Text = SampleFileName
                    ' This colour marks the slot as changed since the kit was loaded; f2_LoadKit
                    ' sets it back to BackGroundColor1.
                    TextBoxSample1Name.BackColor = BackGroundColor2
                Case 2
                    DecodeSamples()
                    PlayChannel2 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(2) = SampleFileName
                    SamplePathArray(2) = SamplePath
                    TextBoxSample2Name.Text = SampleFileName
                    TextBoxSample2Name.BackColor = BackGroundColor2
                Case 3
                    DecodeSamples()
                    PlayChannel3 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(3) = SampleFileName
                    SamplePathArray(3) = SamplePath
                    TextBoxSample3Name.Text = SampleFileName
                    TextBoxSample3Name.BackColor = BackGroundColor2
                Case 4
                    DecodeSamples()
                    PlayChannel4 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(4) = SampleFileName
                    SamplePathArray(4) = SamplePath
                    TextBoxSample4Name.Text = SampleFileName
                    TextBoxSample4Name.BackColor = BackGroundColor2
                Case 5
                    DecodeSamples()
                    PlayChannel5 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(5) = SampleFileName
                    SamplePathArray(5) = SamplePath
                    TextBoxSample5Name.Text = SampleFileName
                    TextBoxSample5Name.BackColor = BackGroundColor2
                Case 6
                    DecodeSamples()
                    PlayChannel6 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(6) = SampleFileName
                    SamplePathArray(6) = SamplePath
                    TextBoxSample6Name.Text = SampleFileName
                    TextBoxSample6Name.BackColor = BackGroundColor2
                Case 7
                    DecodeSamples()
                    PlayChannel7 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(7) = SampleFileName
                    SamplePathArray(7) = SamplePath
                    TextBoxSample7Name.Text = SampleFileName
                    TextBoxSample7Name.BackColor = BackGroundColor2
                Case 8
                    DecodeSamples()
                    PlayChannel8 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(8) = SampleFileName
                    SamplePathArray(8) = SamplePath
                    TextBoxSample8Name.Text = SampleFileName
                    TextBoxSample8Name.BackColor = BackGroundColor2
                Case 9
                    DecodeSamples()
                    PlayChannel9 = Bass.BASS_SampleGetChannel(Sample1, True)
                    KitArray(9) = SampleFileName
                    SamplePathArray(9) = SamplePath
                    TextBoxSample9Name.Text = SampleFileName
                    TextBoxSample9Name.BackColor = BackGroundColor2
                Case 10 'Volume Slider All Channels
                Case Else 'ERROR in Programming
                    f4.TextBox1.AppendText("Error: Sample textbox Tag error" & FileName1 & vbCrLf)
                    Exit Sub
            End Select
            ' The kit name colour is the flag f2_LoadKit checks to warn before a loaded kit
            ' replaces unsaved changes.
            f2.TextBoxDrumKitName.BackColor = BackGroundColor2 ' Set the Kit name background color
            f2.ButtonSaveKit.Enabled = True
        End If
        Sampleloader.Dispose()
    End Sub

    ' ************************ DRUM KIT *********************************

    ' LOAD DRUM KIT FILE
    Private Sub f2_LoadKit() Handles f2.LoadKit

        ' The kit name's background colour serves as the unsaved-change flag:
        ' TextBoxSampleClick_Click sets it to BackGroundColor2, and a completed load below sets it
        ' back to BackGroundColor1.
        If f2.TextBoxDrumKitName.BackColor = BackGroundColor2 Then ' Check to see if a changed Drum Kit was made
            Response1 = MsgBox("Drum Kit" & msg1, Style1, Title1)         ' Warn user to save kit
            ' Only a No answer cancels; any other result from the message box carries on, and the
            ' changed samples are replaced by the loaded kit.
            If Response1 = MsgBoxResult.No Then                           ' If decided and save then abort loading Drum Kit
                Exit Sub
            End If
        End If
        ' Select and load KIT file
        Dim Kitloader As New OpenFileDialog
        Kitloader.RestoreDirectory = True
        Kitloader.InitialDirectory = InitialKitsDirectory
        Kitloader.Filter = "kit files (*.kit)|*.kit"
        Kitloader.Title = "Load a Drum Kit file"
        If Kitloader.ShowDialog() = DialogResult.OK Then
            Try
                ' KitFile and KitPath are the form fields LoadKitSamples reads: KitFile is the
                ' file it parses, and KitPath is put in front of every sample name listed in it.
                KitFile = Kitloader.FileName ''  Send filename to be opened 
                KitPath = System.IO.Path.GetDirectoryName(Kitloader.FileName) & "\"
                Kitloader.InitialDirectory = KitPath
            Catch myerror As Exception
                MessageBox.Show("Error: Cannot read drum kit file - " & KitFile & vbCrLf & myerror.Message)
                Exit Sub
            End Try
            Kitloader.Dispose()
            ' LoadKitSamples reports failure only through LoadKitOn and its message boxes; the
            ' steps after it run once it returns, whichever way it exited.
            LoadKitSamples()
            ControlsOn()
            ' Setting every sample textbox and the kit name to BackGroundColor1 clears the changed
            ' markers that single-sample loads set.
            TextBoxSample1Name.BackColor = BackGroundColor1 ' chan-Set the kit sample backcolor after loading kit samples
            TextBoxSample2Name.BackColor = BackGroundColor1
            TextBoxSample3Name.BackColor = BackGroundColor1
            TextBoxSample4Name.BackColor = BackGroundColor1
            TextBoxSample5Name.BackColor = BackGroundColor1
            TextBoxSample6Name.BackColor = BackGroundColor1
            TextBoxSample7Name.BackColor = BackGroundColor1
            TextBoxSample8Name.BackColor = BackGroundColor1
            TextBoxSample9Name.BackColor = BackGroundColor1
            f2.TextBoxDrumKitName.BackColor = BackGroundColor1 ' Set the Kit name background color

            TicksInfo()
        End If
    End Sub

    Public Sub LoadKitSamples()

        TicksInfo()
        ' Counter starts at -1 so the first line read lands at index 0, which holds the kit name,
        ' and later lines fill sample slots 1 upward. Counter is the same form field the playback
        ' worker uses as its step count.
        Counter = -1
        TempString = ""
        f4.TextBox1.Text = ""
        ' Every slot from 0 to Channels is reset to Default.wav first, so a kit file with fewer
        ' lines leaves the later slots at that name.
        For I As Integer = 0 To Channels
            KitArray(I) = "Default.wav"
        Next I

        ' Each textbox goes back to its channel caption and keeps it if its sample file is missing
        ' or the kit has no line for it.
        TextBoxSample1Name.Text = "Channel 1"
        TextBoxSample2Name.Text = "Channel 2"
        TextBoxSample3Name.Text = "Channel 3"
        TextBoxSample4Name.Text = "Channel 4"
        TextBoxSample5Name.Text = "Channel 5"
        TextBoxSample6Name.Text = "Channel 6"
        TextBoxSample7Name.Text = "Channel 7"
        TextBoxSample8Name.Text = "Channel 8"
        TextBoxSample9Name.Text = "Channel 9"

        Try 'Open text file - Kit file
            Using reader As Microsoft.VisualBasic.FileIO.TextFieldParser = My.Computer.FileSystem.OpenTextFieldParser(KitFile)
                reader.TextFieldType = FileIO.FieldType.Delimited
                ' The delimiter is the literal seven-character text chr(13), not a carriage
                ' return, so a normal line comes back as one field and TempArray(0) is the whole
                ' line.
                reader.Delimiters = New String() {"chr(13)"}
                reader.HasFieldsEnclosedInQuotes = False
                While Not reader.EndOfData 'Read to end of file
                    Counter = Counter + 1
                    Try
                        TempArray = reader.ReadFields()
                        TempString = (TempArray(0))
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A malformed line stops the load at once, leaving KitArray partly filled
                        ' and LoadKitOn unchanged.
                        f4.TextBox1.AppendText("Error Loading Kit File" & vbCrLf)
                        Exit Sub
                    End Try
                    ' A blank first field still advances Counter, so that slot keeps Default.wav
                    ' and the next line goes to the following slot.
                    If TempString <> "" Then
                        f4.TextBox1.AppendText(Counter & " - " & TempString & vbCrLf) 'Show Kit file names in text box 1
                        KitArray(Counter) = TempString
                    Else
                        MessageBox.Show("Error: Kit name is blank " & vbCrLf & TempString)
                    End If
                End While
            End Using
        Catch myerror As Exception
            ' Errors other than a malformed line, including a kit file that cannot be opened, end
            ' the load here without touching LoadKitOn.
            MessageBox.Show("Error: Cannot load drum kit file - " & KitFile & vbCrLf & myerror.Message)
            Exit Sub
        End Try
        ' A Counter of 0 means the file held only the kit name line, and -1 that it was empty.
        If Counter <= 0 Then
            ' LoadKitOn records whether at least one sample line was read; it is false here and
            ' true on the other branch.
            MessageBox.Show("Error: There are no samples in this kit " & vbCrLf & KitFile)
            LoadKitOn = False
            Exit Sub
        Else
            LoadKitOn = True
        End If

        ' Load kit name at top of loop
        ' Otherwise load each file
        ' Make sure file exists
        ' Add name to appropriate slot

        For I As Integer = 0 To Counter
            ' For a kit file holding the lines Rock, kick.wav and snare.wav, Counter ends at 2:
            ' index 0 sets the kit name, and indexes 1 and 2 load KitPath & "kick.wav" and KitPath
            ' & "snare.wav" into PlayChannel1 and PlayChannel2. Sample names are looked up only in
            ' the kit file's own folder.
            FileName1 = KitPath & KitArray(I)
            If I = 0 Then
                KitName = KitArray(I)
                f2.TextBoxDrumKitName.Text = KitName
            End If
            If I > 0 Then
                ' A missing sample is reported and skipped, so that channel keeps its previous
                ' handle in its PlayChannel field and its textbox keeps the "Channel N" caption.
                If My.Computer.FileSystem.FileExists(FileName1) Then
                    Select Case I
                        Case 1
                            TextBoxSample1Name.Text = KitArray(1)
                            ' As with single-sample loads, FileName1 is set before DecodeSamples
                            ' runs, and the channel is then taken from Sample1.
                            DecodeSamples()
                            PlayChannel1 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 2
                            TextBoxSample2Name.Text = KitArray(2)
                            DecodeSamples()
                            PlayChannel2 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 3
                            TextBoxSample3Name.Text = KitArray(3)
                            DecodeSamples()
                            PlayChannel3 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 4
                            TextBoxSample4Name.Text = KitArray(4)
                            DecodeSamples()
                            PlayChannel4 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 5
                            TextBoxSample5Name.Text = KitArray(5)
                            DecodeSamples()
                            PlayChannel5 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 6
                            TextBoxSample6Name.Text = KitArray(6)
                            DecodeSamples()
                            PlayChannel6 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 7
                            TextBoxSample7Name.Text = KitArray(7)
                            DecodeSamples()
                            PlayChannel7 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 8
                            TextBoxSample8Name.Text = KitArray(8)
                            DecodeSamples()
                            PlayChannel8 = Bass.BASS_SampleGetChannel(Sample1, True)
                        Case 9
                            TextBoxSample9Name.Text = KitArray(9)
                            DecodeSamples()
                            PlayChannel9 = Bass.BASS_SampleGetChannel(Sample1, True)
                        ' A tenth sample line is passed over without a message, and an eleventh
                        ' logs an error and ends the loop early.
                        Case 10
                        Case Else
                            f4.TextBox1.AppendText("Error: Loading kit samples case error-" & I & vbCrLf)
                            Exit Sub
                    End Select
                Else
                    MsgBox("Error: Sample file not found" & vbCrLf & " FileName = " & FileName1 & vbCrLf & "Skipping this file")
                End If
            End If
        Next I
        ' The blank line separates this kit's listing from later output in f4's text box.
        f4.TextBox1.AppendText(vbCrLf)

    End Sub

End Class
