' Plays drum patterns and sequences through BASS audio. Each channel's hit values for a step are
' joined into one dot-separated text line, and a background thread plays those lines in order,
' timed by a Stopwatch. TicksInfo turns the current BPM into milliseconds and Stopwatch ticks per
' step, so BPM must be set before it runs and before a playback array is timed. Pattern play
' builds MainPatternArray from the current pattern, while sequence play loads each listed pattern
' in turn and appends its lines to SequencePatternArray. Each play creates a fresh
' BackgroundWorker, turns off every control except stop and the volume sliders, and runs until a
' stop request cancels the worker.
Imports Un4seen.Bass
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic


Partial Public Class DrumForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts BASS on the default device at 44100 Hz, fills the per-channel pattern templates,
    ''' computes timing, then loads the default kit and sets up the panels and forms; if BASS fails
    ''' to start, none of the later setup runs.
    ''' </summary>
    Private Sub DrumForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set up the Bass sound output using default hardware playback device
        If (Not Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, Me.Handle)) Then
            MsgBox("BASS Init Error!")
            Return
        End If

        DisableCloseButton(Me.Handle)

        Dim PatternExtension As String = ""

        For i = 1 To m_hits
            PatternExtension = PatternExtension & ".0"
        Next

        'Setup each channel pattern array 
        For i = 1 To Channels
            PatternArray(i) = "CH" & i & PatternExtension
            f4.TextBox1.AppendText(i & " - " & PatternArray(i) & vbCrLf)
        Next

        f4.TextBox1.AppendText(vbCrLf)

        TicksInfo()

        KitFile = DefaultKit
        LoadKitSamples()
        VolumePanel()
        ControlsOff()
        ControlsOn()
        DisplayForm2()
        DisplayForm1()


    End Sub

    ''' <summary>
    ''' Releases the kit sample and shuts BASS down in the reverse order of setup.
    ''' </summary>
    Private Sub DrumForm1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Bass.BASS_SampleFree(Sample1)
        Bass.BASS_Stop()
        Bass.BASS_Free()
    End Sub

    ''' <summary>
    ''' With BPM = 120, MeasureTime is 240000 / 120 = 2000 ms, and with HitsPerMeasure = 16,
    ''' MsPerHit is 125 ms. All playback timing derives from these values, so this must rerun
    ''' whenever BPM changes.
    ''' </summary>
    Sub TicksInfo()
        MeasureTime = 240000 / BPM
        MilliSeconds = MeasureTime / BeatsPerMeasure
        PatternMs = 240000 / PatternBPM / BeatsPerMeasure
        SequenceMs = 240000 / SequenceBPM / BeatsPerMeasure
        MilliSeconds2 = MilliSeconds / 1000
        MsPerHit = MeasureTime / HitsPerMeasure
        ' Integer division gives whole Stopwatch ticks per millisecond; a Frequency of 10,000,000
        ' gives 10000 ticks per ms, and with MsPerHit = 125 that makes MSTicks 1,250,000 ticks per
        ' step.
        SystemTicks = Stopwatch.Frequency \ 1000
        MSTicks = SystemTicks * MsPerHit
        f4.TextBox1.AppendText("StopWatch High Resolution = " & Stopwatch.IsHighResolution & vbCrLf & vbCrLf)
        f4.TextBox1.AppendText("Milliseconds = " & MilliSeconds & " ms" & vbCrLf)
        f4.TextBox1.AppendText("Milliseconds2 = " & MilliSeconds2 & " seconds" & vbCrLf)
        f4.TextBox1.AppendText("Measure Time = " & MeasureTime & " ms" & vbCrLf)
        f4.TextBox1.AppendText("ms Per Hit = " & MsPerHit & vbCrLf)
        f4.TextBox1.AppendText("Ticks per ms = " & SystemTicks & vbCrLf)
        f4.TextBox1.AppendText("Ticks per hit = " & MSTicks & vbCrLf & vbCrLf)
    End Sub

    ''' <summary>
    ''' Produces one line per step of the measure in MainPatternArray, holding nine channel values
    ''' followed by a trailing "0", ready for DoWork to split on ".".
    ''' </summary>
    Private Sub CreatePlaybackArray()

        ReDim MainPatternArray(BeatsPerMeasure * HitsPerBeat - 1)

        ' Counter is incremented before each store, so starting at -1 makes the first line land at
        ' index 0.
        Counter = -1

        ' The hit arrays are read from index 1, while MainPatternArray is zero-based, which the
        ' Counter offset accounts for.
        For i As Single = 1 To BeatsPerMeasure * HitsPerBeat

            If CH1HitArray(i) = 0 Then
                CH1Data = "0."
            Else
                CH1Data = CH1HitArray(i) & "."
            End If

            If CH2HitArray(i) = 0 Then
                CH2Data = "0."
            Else
                CH2Data = CH2HitArray(i) & "."
            End If

            If CH3HitArray(i) = 0 Then
                CH3Data = "0."
            Else
                CH3Data = CH3HitArray(i) & "."
            End If

            If CH4HitArray(i) = 0 Then
                CH4Data = "0."
            Else
                CH4Data = CH4HitArray(i) & "."
            End If

            If CH5HitArray(i) = 0 Then
                CH5Data = "0."
            Else
                CH5Data = CH5HitArray(i) & "."
            End If

            If CH6HitArray(i) = 0 Then
                CH6Data = "0."
            Else
                CH6Data = CH6HitArray(i) & "."
            End If

            If CH7HitArray(i) = 0 Then
                CH7Data = "0."
            Else
                CH7Data = CH7HitArray(i) & "."
            End If

            If CH8HitArray(i) = 0 Then
                CH8Data = "0."
            Else
                CH8Data = CH8HitArray(i) & "."
            End If

            If CH9HitArray(i) = 0 Then
                CH9Data = "0."
            Else
                CH9Data = CH9HitArray(i) & "."
            End If

            ' With only channel 1 set to 3, this gives "3.0.0.0.0.0.0.0.0.0", ten fields once
            ' split, of which playback reads only the first nine.
            HitPattern = CH1Data & CH2Data & CH3Data & CH4Data & CH5Data & CH6Data & CH7Data & CH8Data & CH9Data & "0"

            Counter = Counter + 1

            MainPatternArray(Counter) = HitPattern

        Next

    End Sub

    ''' <summary>
    ''' Concatenates the playback lines of every pattern listed in ListBoxSequence2, in list order,
    ''' into SequencePatternArray.
    ''' </summary>
    Private Sub CreateSequenceArray()

        ReDim SequencePatternArray(0)

        ' Starts at item 1, so the item at index 0 is not loaded as a pattern.
        For i As Integer = 1 To f3.ListBoxSequence2.Items.Count - 1

            ' Selecting the item is what makes SelectedItem return this pattern's file name.
            f3.ListBoxSequence2.SelectedIndex = i
            PatternFile = f3.ListBoxSequence2.SelectedItem.ToString()
            LoadPattern()
            ' The sequence tempo overrides the tempo of each loaded pattern before the ticks and
            ' the lines are computed.
            BPM = SequenceBPM
            TicksInfo()
            CreatePlaybackArray()
            MainPatternArrayLength = MainPatternArray.GetUpperBound(0)
            SequencePatternArrayLength = SequencePatternArray.GetUpperBound(0)
            ' Grows the array so the new lines fit after the existing ones; with 16 lines already
            ' held (upper bound 15) and a new 16-line pattern, the upper bound becomes 15 + 15 + 1
            ' = 31.
            ReDim Preserve SequencePatternArray(SequencePatternArrayLength + MainPatternArrayLength + 1)

            If SequencePatternArrayLength = 0 Then
                ' The array reference is shared here; later passes stay separate because
                ' CreatePlaybackArray's ReDim gives MainPatternArray a new array before it is
                ' refilled.
                SequencePatternArray = MainPatternArray
            Else
                For n As Integer = 0 To MainPatternArrayLength
                    ' Continuing the example, n = 0..15 is written to indexes 16..31.
                    SequenceIndex = n + SequencePatternArrayLength + 1
                    SequencePatternArray(SequenceIndex) = MainPatternArray(n)
                Next n
            End If

            SequencePatternArrayLength = SequencePatternArray.GetUpperBound(0)
            f3.ToolStripListBox.Text = SequencePatternArrayLength + 1 & " Lines in the sequence pattern"

        Next i

    End Sub

    ''' <summary>
    ''' Plays the current pattern in a loop on BackGroundWorker1 until Stop is pressed.
    ''' </summary>
    Private Sub f2_PlayPattern() Handles f2.PlayPattern

        TicksInfo()
        f2.LabelPatternBPM.BackColor = BackGroundColor3
        f2.LabelSequenceBPM.BackColor = BackGroundColor1
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
        GetControlStates()
        ControlsOff()
        f2.ButtonStopPattern.Enabled = True
        ' The volume sliders stay active during playback because DoWork reads the channel master
        ' volumes at each hit.
        tbCH1Volume.Enabled = True
        tbCH2Volume.Enabled = True
        tbCH3Volume.Enabled = True
        tbCH4Volume.Enabled = True
        tbCH5Volume.Enabled = True
        tbCH6Volume.Enabled = True
        tbCH7Volume.Enabled = True
        tbCH8Volume.Enabled = True
        tbCH9Volume.Enabled = True
        ProgressBarPlay.Value = 0
        BPM = PatternBPM
        ' Recomputes the step ticks for PatternBPM, since the first TicksInfo call used whatever
        ' BPM was set before.
        TicksInfo()
        CreatePlaybackArray()
        MainPatternArrayLength = MainPatternArray.GetUpperBound(0)
        ' The maximum equals the highest step index, which matches the value DoWork reports
        ' through ReportProgress.
        ProgressBarPlay.Maximum = MainPatternArrayLength
        ' A new worker is made for each play because RunWorkerCompleted disposes the previous one.
        BackGroundWorker1 = New System.ComponentModel.BackgroundWorker
        BackGroundWorker1.WorkerReportsProgress = True
        BackGroundWorker1.WorkerSupportsCancellation = True
        BackGroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub f2_StopPattern() Handles f2.StopPattern

        ' Only raises the cancellation flag; DoWork sees it in its timing wait and exits, which
        ' then fires RunWorkerCompleted.
        BackGroundWorker1.CancelAsync()

    End Sub

    ''' <summary>
    ''' Loops over the pattern lines indefinitely, and the only way out is through the cancellation
    ''' check.
    ''' </summary>
    Private Sub BackGroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundWorker1.DoWork

        Counter = 0
        StopWatchMs = Decimal.Zero
        MsTotal = Decimal.Zero
        StopWatch1.Start()

        ' The outer Do has no exit condition, so the pattern repeats until it is cancelled.
        Do

            For i = 0 To MainPatternArrayLength

                MainPatternDataString = MainPatternArray(i)
                MainPatternDataArray = Split(MainPatternDataString, ".", , CompareMethod.Binary)
                Counter = Counter + 1
                ' The target is measured from the Stopwatch start, not from the previous hit, so
                ' waiting late on one step does not push back the later ones; with Counter
                ' starting at 0, the first line sounds one step after start.
                StopWatchMs = Counter * MSTicks

                ' Busy-waits until the elapsed ticks pass the target; this is also the only place
                ' where cancellation is checked.
                Do While MsTotal <= StopWatchMs
                    MsTotal = StopWatch1.ElapsedTicks
                    If (BackGroundWorker1.CancellationPending = True) Then
                        ' Exit the method 
                        Exit Sub
                    End If
                Loop

                If Val(MainPatternDataArray(0)) > 0 Then
                    ' A hit value of 5 gives full channel volume, so a value of 3 with a master
                    ' volume of 0.8 gives 3 / 5 × 0.8 = 0.48.
                    Volume1 = (Val(MainPatternDataArray(0)) / 5 * Ch1MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel1, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    ' Passing True restarts the channel from the beginning, so a hit that repeats
                    ' cuts off its own previous sound.
                    Bass.BASS_ChannelPlay(PlayChannel1, True)
                End If

                If Val(MainPatternDataArray(1)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(1)) / 5 * Ch2MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel2, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel2, True)
                End If

                If Val(MainPatternDataArray(2)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(2)) / 5 * Ch3MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel3, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel3, True)
                End If

                If Val(MainPatternDataArray(3)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(3)) / 5 * Ch4MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel4, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel4, True)
                End If

                If Val(MainPatternDataArray(4)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(4)) / 5 * Ch5MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel5, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel5, True)
                End If

                If Val(MainPatternDataArray(5)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(5)) / 5 * Ch6MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel6, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel6, True)
                End If

                If Val(MainPatternDataArray(6)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(6)) / 5 * Ch7MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel7, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel7, True)
                End If

                If Val(MainPatternDataArray(7)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(7)) / 5 * Ch8MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel8, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel8, True)
                End If

                If Val(MainPatternDataArray(8)) > 0 Then
                    Volume1 = (Val(MainPatternDataArray(8)) / 5 * Ch9MasterVolume)
                    Bass.BASS_ChannelSetAttribute(PlayChannel9, BASSAttribute.BASS_ATTRIB_VOL, Volume1)
                    Bass.BASS_ChannelPlay(PlayChannel9, True)
                End If

                ' Sends the step index rather than a percentage; ProgressChanged runs on the UI
                ' thread.
                BackGroundWorker1.ReportProgress(i)

            Next
        Loop

    End Sub

    Private Sub BackGroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackGroundWorker1.ProgressChanged

        ProgressBarPlay.Value = e.ProgressPercentage

    End Sub

    Private Sub BackGroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackGroundWorker1.RunWorkerCompleted

        RestoreControlStates()
        ' Resetting sets the elapsed ticks back to zero, which the next DoWork needs because it
        ' restarts Counter at 0 and compares against ticks from the start.
        StopWatch1.Stop()
        StopWatch1.Reset()
        BackGroundWorker1.Dispose()

    End Sub

    ''' <summary>
    ''' Plays the sequence on BackGroundWorker2, after letting the user back out when the pattern
    ''' name box shows BackGroundColor2.
    ''' </summary>
    Private Sub f2_PlaySequence() Handles f2.PlaySequence

        If f2.TextBoxPatternName.BackColor = BackGroundColor2 Then
            ' Answering No leaves everything unchanged, before CreateSequenceArray loads each
            ' listed pattern in turn.
            Response1 = MsgBox(" Your Pattern" & msg1, Style1, Title1)

            If Response1 = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        TicksInfo()
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
        GetControlStates()
        ControlsOff()
        f2.ButtonStopSequence.Enabled = True
        tbCH1Volume.Enabled = True
        tbCH2Volume.Enabled = True
        tbCH3Volume.Enabled = True
        tbCH4Volume.Enabled = True
        tbCH5Volume.Enabled = True
        tbCH6Volume.Enabled = True
        tbCH7Volume.Enabled = True
        tbCH8Volume.Enabled = True
        tbCH9Volume.Enabled = True
        f3.ToolStripListBox.Enabled = True
        ProgressBarPlay.Value = 0
        ' Building the sequence also runs TicksInfo with SequenceBPM for each listed pattern, so
        ' the step ticks already match the sequence tempo.
        CreateSequenceArray()
        SequencePatternArrayLength = SequencePatternArray.GetUpperBound(0)
        ProgressBarPlay.Maximum = SequencePatternArrayLength
        BPM = SequenceBPM
        BackGroundWorker2 = New System.ComponentModel.BackgroundWorker
        BackGroundWorker2.WorkerReportsProgress = True
        BackGroundWorker2.WorkerSupportsCancellation = True
        BackGroundWorker2.RunWorkerAsync()

    End Sub

    Private Sub f2_StopSequence() Handles f2.StopSequence

        ' Only raises the cancellation flag on the sequence worker.
        BackGroundWorker2.CancelAsync()

    End Sub

End Class
