Imports System.IO
Imports Un4seen.Bass

''' <summary>
''' Drives kit loading, sample swapping, kit renaming and saving, the volume sliders and the channel
''' info text through the form's controls, and checks the results in the stub BASS handles stored in
''' the form's fields.
''' </summary>
Public Class KitTests
    Inherits Ui

    ' Loads a kit file of lines from Temp, beside copies of the default kit's samples.
    Private Sub LoadKit(ParamArray lines() As String)
        ' The kit file names only bare sample files, so the default kit's WAVs are copied into
        ' Temp next to it, and KitPath points there before LoadKitSamples runs.
        For Each sample As String In Directory.GetFiles(Path.Combine(Root, "Data", "Kits", "Default"), "*.wav")
            File.Copy(sample, Path.Combine(Temp, Path.GetFileName(sample)))
        Next
        File.WriteAllLines(Path.Combine(Temp, "Mine.kit"), lines)
        SetField("KitFile", Path.Combine(Temp, "Mine.kit"))
        SetField("KitPath", Temp & "\")
        Run("LoadKitSamples")
    End Sub

    <Fact>
    Public Sub LoadKit_ShowsItsNameAndSamplesAndSkipsAMissingSample()
        Start()
        ' Missing.wav is on the third line, so it belongs to channel 2. The asserts show that it
        ' still takes its slot: box 2 keeps its default "Channel 2", and Kick.wav lands on channel
        ' 3 rather than moving up.
        LoadKit("Mine", "Snare.wav", "Missing.wav", "Kick.wav")
        Assert.Equal("Mine", Ctl("TextBoxDrumKitName", F2).Text)
        Assert.Equal("Snare.wav", Ctl("TextBoxSample1Name").Text)
        Assert.Equal("Channel 2", Ctl("TextBoxSample2Name").Text)
        Assert.Equal("Kick.wav", Ctl("TextBoxSample3Name").Text)
        Assert.Contains(Messages, Function(m) m.Contains("Sample file not found") AndAlso m.Contains("Missing.wav"))
        Assert.True(Field("LoadKitOn"))
        ' Each channel plays its own sample: 0.2 s and 0.25 s of 16-bit mono at 44100 Hz.
        Assert.Equal(17640L, Bass.BASS_ChannelGetLength(Field("PlayChannel1")))
        ' 0.25 s × 44100 Hz × 1 channel × 2 bytes = 22050, just as 0.2 s gives 17640, so each
        ' channel holds the decoded data of its own file.
        Assert.Equal(22050L, Bass.BASS_ChannelGetLength(Field("PlayChannel3")))
    End Sub

    <Fact>
    Public Sub LoadKit_OfOnlyANameLine_SaysItHasNoSamples()
        Start()
        ' A file with only the name line gives the kit no samples, so the kit is reported empty
        ' and LoadKitOn stays false.
        LoadKit("Empty")
        Assert.Contains(Messages, Function(m) m.Contains("There are no samples in this kit"))
        Assert.False(Field("LoadKitOn"))
    End Sub

    <Fact>
    Public Sub ChangeSample_DecodesOggAndWavAndMarksTheKitChanged()
        Start()
        Dim box As Control = Ctl("TextBoxSample3Name")
        Dim info As New BASS_CHANNELINFO()
        ' The path passed to Raise is the file that the click loads into slot 3, as the box text
        ' asserted next shows.
        Raise(box, "Click", EventArgs.Empty, Path.Combine(Root, "tests", "Data", "Tone.ogg"))
        Assert.Equal("Tone.ogg", box.Text)
        Assert.True(Bass.BASS_ChannelGetInfo(Field("PlayChannel3"), info))
        Assert.Equal({22050, 2}, {info.freq, info.chans})
        ' 22050 Hz × 2 channels × 2 bytes = 88200 bytes a second, so 44100 bytes is 0.5 s of the
        ' tone.
        Assert.Equal(44100L, Bass.BASS_ChannelGetLength(Field("PlayChannel3")))
        ' The Thistle name box and the enabled save button together mark the kit as changed.
        Assert.Equal(Color.Thistle, Ctl("TextBoxDrumKitName", F2).BackColor)
        Assert.True(Ctl("ButtonSaveKit", F2).Enabled)

        ' The same slot takes a WAV next, replacing the Ogg data: 44100 Hz mono, 17640 bytes = 0.2
        ' s, with no messages from either load.
        Raise(box, "Click", EventArgs.Empty, Path.Combine(Root, "Data", "Kits", "Default", "TomHigh.wav"))
        Assert.Equal("TomHigh.wav", box.Text)
        Assert.True(Bass.BASS_ChannelGetInfo(Field("PlayChannel3"), info))
        Assert.Equal({44100, 1}, {info.freq, info.chans})
        Assert.Equal(17640L, Bass.BASS_ChannelGetLength(Field("PlayChannel3")))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub RenameAndSaveKit_WritesTheNameAndTheSampleNames()
        Start()
        Dim name As Control = Ctl("TextBoxDrumKitName", F2)
        name.Text = "Renamed"
        Raise(name, "KeyUp", New KeyEventArgs(Keys.D))
        ' KitArray(0) holds the kit name, and the key-up on the name box refreshes it.
        Assert.Equal("Renamed", Field("KitArray")(0))
        Assert.Equal(Color.Thistle, name.BackColor)

        Click(Ctl("ButtonSaveKit", F2), Path.Combine(Temp, "Renamed.kit"))
        ' A saved kit is its name line followed by one sample name per channel, in channel order.
        ' Saving also turns the name box back to Gainsboro and disables the save button.
        Assert.Equal({"Renamed", "Kick.wav", "Snare.wav", "HatClosed.wav", "HatOpen.wav", "TomLow.wav", "TomMid.wav", "TomHigh.wav", "Clap.wav", "Cymbal.wav"},
                     File.ReadAllLines(Path.Combine(Temp, "Renamed.kit")))
        Assert.Equal(Color.Gainsboro, name.BackColor)
        Assert.False(Ctl("ButtonSaveKit", F2).Enabled)
    End Sub

    <Fact>
    Public Sub VolumeSlider_SetsTheChannelsMasterVolumeAndItsOwnLabel()
        Start()
        For Each channel As Integer In {8, 9}
            Dim slider As TrackBar = Ctl("tbCH" & channel & "Volume")
            ' Slider values 80 and 90 give master volumes 0.8 and 0.9 (value / 100), checked to 5
            ' decimal places. Channel 7's label stays at 100%, so each slider updates only its own
            ' label.
            slider.Value = 10 * channel
            Raise(slider, "Scroll", EventArgs.Empty)
            Assert.Equal(channel / 10, CDbl(Field("Ch" & channel & "MasterVolume")), 5)
            Assert.Equal("Volume: " & 10 * channel & "%", Ctl("LabelCh" & channel & "Volume").Text)
        Next
        Assert.Equal("Volume: 100%", Ctl("LabelCh7Volume").Text)
    End Sub

    <Fact>
    Public Sub ChannelInfo_WritesTheSamplesNameLengthPositionAndTime()
        Start()
        Click(Ctl("RadioButtonCH3"))
        Assert.Contains("Channel 3 - HatClosed.wav" & vbCrLf, TextMessages)
        ' HatClosed.wav is 5292 bytes; at 44100 Hz mono 16-bit that is 5292 / 88200 = 0.06 s, the
        ' Total Time shown. Position is 0 because the channel has not been played.
        Assert.Contains("Length = 5292" & vbCrLf, TextMessages)
        Assert.Contains("Position = 0" & vbCrLf, TextMessages)
        Assert.Contains("Total Time = 0.06" & vbCrLf, TextMessages)
    End Sub

End Class
