Imports System.IO

''' <summary>
''' Loads, edits, saves and plays patterns through the editor form and its mouse events, and reads
''' the resulting levels and pattern text from the form's fields.
''' </summary>
Public Class PatternTests
    Inherits Ui

    Private ReadOnly Pattern1 As String = Path.Combine(Root, "Data", "Patterns", "Pattern1.pat")

    Private Sub LoadPattern(file As String)
        Click(Ctl("ButtonLoadPattern", F2), file)
    End Sub

    ''' <summary>
    ''' The levels are one flat array of 9 channels × 96 hits; channel c, hit h sits at (c - 1) × 96
    ''' + (h - 1). For example, channel 2, hit 13 is 96 + 12, the same value as CH2HitArray(13),
    ''' which counts hits from 1.
    ''' </summary>
    Private Function Levels() As Integer()
        Return Field("m_volumes")
    End Function

    ' Presses, drags and releases the mouse on the editor; channel 2, hit 13 spans x 123-133, y 79-129.
    Private Sub Mouse(name As String, x As Integer, y As Integer)
        ' The events are raised on the form itself, with the left button and a single click.
        Raise(Form, name, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    <Fact>
    Public Sub LoadPattern_ShowsItsHitsNameAndTempo()
        Start()
        LoadPattern(Pattern1)
        Assert.Equal(5, Levels()(0))
        Assert.Equal(4, Levels()(96 + 24))
        Assert.Equal(0, Levels()(96 + 12))
        Assert.Equal(4, Field("CH2HitArray")(25))
        Assert.Equal("Pattern1", Ctl("TextBoxPatternName", F2).Text)
        ' At 120 BPM a beat lasts 60000 / 120 = 500.00 ms.
        Assert.Equal("120 BPM - 500.00 ms - 4 BP Measure", Ctl("LabelPatternBPM", F2).Text)
        Assert.True(Ctl("ButtonPlayPattern", F2).Enabled)
    End Sub

    <Fact>
    Public Sub LoadPattern_FillsAMissingChannelLineWithASilentChannel()
        Start()
        LoadPattern(Pattern1)
        ' Only the header and channels 1-8 are kept, with the header rewritten to 90 BPM in 3. The
        ' absent CH9 line must come back as "CH9" followed by 96 ".0" entries, with its levels all
        ' zero.
        Dim lines As List(Of String) = File.ReadAllLines(Pattern1).Take(9).ToList()
        lines(0) = "90.3.Short"
        File.WriteAllLines(Path.Combine(Temp, "Short.pat"), lines)
        LoadPattern(Path.Combine(Temp, "Short.pat"))
        Assert.Equal("CH9" & String.Concat(Enumerable.Repeat(".0", 96)), Field("PatternArray")(9))
        Assert.All(Levels().Skip(8 * 96), Sub(level) Assert.Equal(0, level))
        Assert.Equal(5, Levels()(0))
        ' 888.89 equals 60000 / 90 × 4 / 3, the same form that gives 500.00 for 120 BPM in 4.
        Assert.Equal("90 BPM - 888.89 ms - 3 BP Measure", Ctl("LabelPatternBPM", F2).Text)
    End Sub

    <Fact>
    Public Sub EditPattern_SetsTheLevelFromThePointerAndMarksThePatternEdited()
        Start()
        LoadPattern(Pattern1)
        ' The point (128, 80) lies inside channel 2, hit 13 near the top of its 79-129 span, which
        ' sets level 5. Dragging to y 109 gives 2, which fits one level per 10 px: 5 - (109 - 79)
        ' / 10.
        Mouse("MouseDown", 128, 80)
        Assert.Equal(5, Levels()(96 + 12))
        Assert.Equal(5, Field("CH2HitArray")(13))
        ' Splitting the channel line on "." puts "CH2" at index 0, so index 13 is hit 13.
        Assert.Equal("5", Split(Field("PatternArray")(2), ".")(13))
        Assert.True(Field("EditPatternOn"))
        Assert.Equal(Color.Thistle, Ctl("TextBoxPatternName", F2).BackColor)
        Assert.True(Ctl("ButtonSavePattern", F2).Enabled)

        ' Dragging down changes the level; after the release, moving changes nothing.
        Mouse("MouseMove", 128, 109)
        Assert.Equal(2, Levels()(96 + 12))
        Mouse("MouseUp", 128, 109)
        Mouse("MouseMove", 128, 128)
        Assert.Equal(2, Field("CH2HitArray")(13))
        ' m_selected returns to -1 on release, so the later move has no hit to change, and the
        ' level stays 2.
        Assert.Equal(-1, Field("m_selected"))
    End Sub

    <Fact>
    Public Sub RenameTempoAndFocus_FollowTheFocusedNameAndKeepTheirBounds()
        Start()
        LoadPattern(Pattern1)
        Dim name As Control = Ctl("TextBoxPatternName", F2)
        name.Text = "Groove"
        Raise(name, "KeyUp", New KeyEventArgs(Keys.E))
        ' The header line is BPM.beats.name, so the rename is visible there straight away.
        Assert.Equal("120.4.Groove", Field("PatternArray")(0))

        ' Nine presses of +10 from 120 give 200, not 210, and +1 beat from 4 stays 4, so both stop
        ' at their upper bounds. Sixteen presses of -10 and one of -1 end at 50, not 39. After +1
        ' gives 51, four presses of -1 beat end at 1, not 0.
        For i As Integer = 1 To 9
            Click(Ctl("ButtonBeatsPerMinutePlus10", F2))
        Next
        Click(Ctl("ButtonBeatsPerMeasurePlus", F2))
        Assert.Equal("200.4.Groove", Field("PatternArray")(0))
        For i As Integer = 1 To 16
            Click(Ctl("ButtonBeatsPerMinuteMinus10", F2))
        Next
        Click(Ctl("ButtonBeatsPerMinuteMinus1", F2))
        Assert.Equal("50", Ctl("LabelBPM", F2).Text)
        Click(Ctl("ButtonBeatsPerMinutePlus1", F2))
        For i As Integer = 1 To 4
            Click(Ctl("ButtonBeatsPerMeasureMinus", F2))
        Next
        Assert.Equal("51.1.Groove", Field("PatternArray")(0))
        Assert.True(Field("EditPatternOn"))

        ' The sequence label takes the focus, and the tempo shown is the sequence's.
        Raise(Ctl("LabelSequenceBPM", F2), "Click", EventArgs.Empty)
        Assert.Equal(Color.PaleGreen, Ctl("LabelSequenceBPM", F2).BackColor)
        Assert.Equal(120, Field("BPM"))
        Assert.Contains("Please Enter a Sequence Name", Messages)
        ' A double click on the pattern name gives it back.
        Raise(name, "DoubleClick", EventArgs.Empty)
        Assert.Equal(Color.PaleGreen, Ctl("LabelPatternBPM", F2).BackColor)
        Assert.Equal(51, Field("BPM"))
    End Sub

    <Fact>
    Public Sub SavePattern_WritesTheHeaderAndNineChannelsThatLoadBackTheSame()
        Start()
        LoadPattern(Pattern1)
        ' A press and release at level 5 makes the pattern edited, so saving is allowed.
        Mouse("MouseDown", 128, 80)
        Mouse("MouseUp", 128, 80)
        Dim saved As String = Path.Combine(Temp, "Saved.pat")
        Click(Ctl("ButtonSavePattern", F2), saved)
        Dim lines As String() = File.ReadAllLines(saved)
        ' A saved pattern has 10 lines: the header and one line per channel.
        Assert.Equal(10, lines.Length)
        Assert.Equal("120.4.Pattern1", lines(0))
        Assert.Equal("5", Split(lines(2), ".")(13))
        Assert.False(Ctl("ButtonSavePattern", F2).Enabled)

        Dim before As Integer() = Levels().ToArray()
        ' Loading the original first resets the levels, so an equal result proves that the saved
        ' file carries the edit.
        LoadPattern(Pattern1)
        LoadPattern(saved)
        Assert.Equal(before, Levels())
    End Sub

    <Fact>
    Public Sub SavePattern_WithoutAName_IsRefused()
        Start()
        LoadPattern(Pattern1)
        Ctl("TextBoxPatternName", F2).Text = ""
        ' The edit enables saving, so the refusal that follows comes from the empty name alone.
        Mouse("MouseDown", 128, 80)
        Click(Ctl("ButtonSavePattern", F2), Path.Combine(Temp, "Nameless.pat"))
        Assert.Contains("Please Enter a Pattern Name", Messages)
        Assert.False(File.Exists(Path.Combine(Temp, "Nameless.pat")))
    End Sub

    <Fact>
    Public Sub PlayPattern_PlaysEachHitOnItsChannelInTimeUntilStop()
        Start()
        LoadPattern(Pattern1)
        ' This first call empties the record of plays; the Assert.Empty after a later call shows
        ' that each call returns only the plays since the previous one.
        Plays()
        Click(Ctl("ButtonPlayPattern", F2))
        Pump(1100)
        ' One measure of 96 hits at 500 / 24 ms each lasts 2 s, so about 1.1 s into playback the
        ' bar should be near half.
        Dim progress As Integer = CType(Ctl("ProgressBarPlay"), ProgressBar).Value
        Click(Ctl("ButtonStopPattern", F2))
        ' Pump waits for the play button to come back, for up to 2 s.
        Pump(2000, Function() Ctl("ButtonPlayPattern", F2).Enabled)
        Dim hits As List(Of Play) = Plays()
        ' Hit 1: kick 5, hat 3 and cymbal 2; then the hat alone at hit 13, 24 hits (250 ms) later.
        Assert.Equal({Field("PlayChannel1"), Field("PlayChannel3"), Field("PlayChannel9")}, hits.Take(3).Select(Function(h) CObj(h.Channel)))
        ' The volume is the level / 5: 5 → 1.00, 3 → 0.60, 2 → 0.40, as formatted by the stub's
        ' output line.
        Assert.Equal({"1.00", "0.60", "0.40"}, hits.Take(3).Select(Function(h) h.Volume))
        Assert.Equal(Field("PlayChannel3"), hits(3).Channel)
        Assert.InRange(hits(3).Ms - hits(0).Ms, 240, 260)
        Assert.Equal(Field("PlayChannel2"), hits(4).Channel)
        ' Channel 2's level-4 hit 25 comes 24 hits after hit 1: 24 × 500 / 24 ms = 500 ms.
        Assert.InRange(hits(4).Ms - hits(0).Ms, 490, 510)
        Assert.InRange(progress, 40, 60)
        ' Stop gives the controls back as they were, and nothing plays after it.
        Assert.True(Ctl("ButtonPlayPattern", F2).Enabled)
        Assert.False(Ctl("ButtonStopPattern", F2).Enabled)
        Assert.True(Ctl("ButtonLoadPattern", F2).Enabled)
        Pump(300)
        Assert.Empty(Plays())
    End Sub

    <Fact>
    Public Sub PlayPattern_OfThreeBeats_RepeatsItsWholeMeasure()
        Start()
        Dim lines As String() = File.ReadAllLines(Pattern1)
        ' The header changes to 200 BPM in 3 while the 96-entry channel lines stay; playback then
        ' covers only 72 hits.
        lines(0) = "200.3.Three"
        File.WriteAllLines(Path.Combine(Temp, "Three.pat"), lines)
        LoadPattern(Path.Combine(Temp, "Three.pat"))
        Plays()
        Click(Ctl("ButtonPlayPattern", F2))
        Pump(2000)
        Click(Ctl("ButtonStopPattern", F2))
        Pump(2000, Function() Ctl("ButtonPlayPattern", F2).Enabled)
        ' The kick sounds on hits 1, 49 and 61, then on hit 1 again after 72 hits of 12.5 ms.
        Dim kicks As List(Of Play) = Plays().Where(Function(h) h.Channel = Field("PlayChannel1")).ToList()
        ' At 900 ms a measure with three kicks each, about 2 s of playback gives roughly 6 to 7
        ' kicks; kicks(3) is hit 1 of the second measure.
        Assert.InRange(kicks.Count, 6, 9)
        Assert.InRange(kicks(3).Ms - kicks(0).Ms, 890, 910)
    End Sub

End Class
