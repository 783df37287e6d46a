Imports Un4seen.Bass

Public Class StartTests
    Inherits Ui

    <Fact>
    Public Sub Start_ShowsTheEditorWithTheDefaultKitAndTheControlBar()
        ' Start runs the application's own startup and shows the main form; any message box it
        ' opens is closed and its text is added to Messages.
        Start()
        ' An empty Messages means the default kit loaded without raising any message box.
        Assert.Empty(Messages)
        Assert.True(Form.Visible)
        Assert.True(F2.Visible)
        Assert.Equal("Default", Ctl("TextBoxDrumKitName", F2).Text)
        Assert.Equal("Kick.wav", Ctl("TextBoxSample1Name").Text)
        Assert.Equal("Cymbal.wav", Ctl("TextBoxSample9Name").Text)
        ' The messages text lists each loaded sample as its slot number and file name.
        Assert.Contains("9 - Cymbal.wav", TextMessages)
        ' TicksInfo ran for the default 120 BPM: a hit every 2000 / 96 ms.
        Assert.Equal(2000 / 96, CDbl(Field("MsPerHit")), 6)
        Assert.True(Field("LoadKitOn"))
    End Sub

    <Fact>
    Public Sub ShowTextMessages_ShowsTheMessagesWrittenSoFar()
        Start()
        Dim messagesForm As Form = Field("_f4")
        Assert.False(messagesForm.Visible)
        CType(Ctl("ButtonTextMessages"), Button).PerformClick()
        Assert.True(messagesForm.Visible)
        Assert.Contains("1 - Kick.wav", Ctl("TextBox1", messagesForm).Text)
    End Sub

    <Fact>
    Public Sub Close_EndsTheProgramAndFreesTheSoundLibrary()
        Start()
        CType(Ctl("ButtonClose", F2), Button).PerformClick()
        ' Closing the control bar ends the program, so events are pumped for up to 500 ms until
        ' the main form is disposed.
        Pump(500, Function() Form.IsDisposed)
        Assert.False(Form.Visible)
        ' The sound library was freed, so it starts again.
        Assert.True(Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero))
    End Sub

End Class
