Imports System.IO

''' <summary>
''' Builds, saves, loads, edits and plays sequences, checking the three parallel list boxes and the
''' files written.
''' </summary>
Public Class SequenceTests
    Inherits Ui

    Private ReadOnly Pattern1 As String = Path.Combine(Root, "Data", "Patterns", "Pattern1.pat")
    Private ReadOnly Two As String

    Public Sub New()
        ' "Two": the low tom (channel 5) at full level on hits 1 and 49.
        Two = Path.Combine(Temp, "Two.pat")
        Dim lines As New List(Of String) From {"120.4.Two"}
        For channel As Integer = 1 To 9
            lines.Add("CH" & channel & String.Concat(Enumerable.Range(1, 96).Select(Function(hit) If(channel = 5 AndAlso (hit = 1 OrElse hit = 49), ".5", ".0"))))
        Next
        File.WriteAllLines(Two, lines)
    End Sub

    Private Function Rows(list As Integer) As String()
        ' List 0 holds pattern names, list 1 file names and list 2 full paths, each under the same
        ' header row.
        Return CType(Ctl("ListBoxSequence" & list, F3), ListBox).Items.Cast(Of Object).Select(Function(item) item.ToString()).ToArray()
    End Function

    Private Sub SelectRow(row As Integer)
        CType(Ctl("ListBoxSequence0", F3), ListBox).SelectedIndex = row
    End Sub

    ' Adds Pattern1 to a new sequence, names it Song, and adds Two.
    Private Sub AddTwoPatterns()
        Start()
        Click(Ctl("ButtonLoadPattern", F2), Pattern1)
        ' The first add happens before a sequence name is set, which raises the name prompt
        ' asserted in the first test, yet the pattern is still listed.
        Click(Ctl("ButtonAddSequence", F2))
        Dim name As Control = Ctl("TextBoxSequenceName", F2)
        name.Text = "Song"
        Raise(name, "KeyUp", New KeyEventArgs(Keys.G))
        Click(Ctl("ButtonLoadPattern", F2), Two)
        Click(Ctl("ButtonAddSequence", F2))
    End Sub

    <Fact>
    Public Sub AddToSequence_ListsThePatternsUnderTheNamedHeader()
        AddTwoPatterns()
        Assert.Contains("Please Enter a Sequence Name", Messages)
        Assert.True(F3.Visible)
        Assert.Equal({"120.4.Song", "Pattern1", "Two"}, Rows(0))
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Two.pat"}, Rows(1))
        Assert.Equal({"120.4.Song", Pattern1, Two}, Rows(2))
        ' The header follows the sequence's tempo and beats.
        Raise(Ctl("LabelSequenceBPM", F2), "Click", EventArgs.Empty)
        Click(Ctl("ButtonBeatsPerMinutePlus10", F2))
        Click(Ctl("ButtonBeatsPerMeasureMinus", F2))
        Assert.Equal({"130.3.Song", "130.3.Song", "130.3.Song"}, {Rows(0)(0), Rows(1)(0), Rows(2)(0)})
    End Sub

    <Fact>
    Public Sub SaveAndLoadSequence_WritesTheHeaderAndPatternNamesAndListsThemAgain()
        AddTwoPatterns()
        Dim folder As String = Path.Combine(Temp, "Songs")
        Directory.CreateDirectory(folder)
        Click(Ctl("ButtonSaveSequence", F2), Path.Combine(folder, "Song.seq"))
        ' The .seq file holds the header and file names only. Each pattern file is copied beside
        ' it, and Pattern1.pat is copied line for line.
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Two.pat"}, File.ReadAllLines(Path.Combine(folder, "Song.seq")))
        Assert.Equal(File.ReadAllLines(Pattern1), File.ReadAllLines(Path.Combine(folder, "Pattern1.pat")))
        Assert.True(File.Exists(Path.Combine(folder, "Two.pat")))

        Click(Ctl("ButtonClear", F3))
        ' Clear leaves only a placeholder header row.
        Assert.Equal({"120.4.Load a sequence"}, Rows(0))
        Messages.Clear()
        Click(Ctl("ButtonLoadSequence", F2), Path.Combine(folder, "Song.seq"))
        Assert.Empty(Messages)
        Assert.Equal({"120.4.Song", "Pattern1", "Two"}, Rows(0))
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Two.pat"}, Rows(1))
        ' Only the file name is checked here; the full path depends on where the pattern was read
        ' from.
        Assert.EndsWith("Two.pat", Rows(2)(2))
        Assert.Equal("Song", Ctl("TextBoxSequenceName", F2).Text)
        Assert.Equal("120 BPM - 500.00 ms - 4 BP Measure", Ctl("LabelSequenceBPM", F2).Text)
    End Sub

    <Fact>
    Public Sub SaveSequence_WithoutAName_IsRefused()
        AddTwoPatterns()
        Ctl("TextBoxSequenceName", F2).Text = ""
        Click(Ctl("ButtonSaveSequence", F2), Path.Combine(Temp, "Nameless.seq"))
        Assert.Contains("Please Enter a Sequence Name", Messages)
        Assert.False(File.Exists(Path.Combine(Temp, "Nameless.seq")))
    End Sub

    <Fact>
    Public Sub LoadSequence_SkipsAMissingPatternAndSaysWhenThereAreNone()
        Start()
        ' Two.pat is found because it sits in Temp beside Gap.seq. The missing entry is reported
        ' and left out, and the header still sets 90 BPM in 3.
        File.WriteAllLines(Path.Combine(Temp, "Gap.seq"), {"90.3.Gap", "Missing.pat", "Two.pat"})
        Click(Ctl("ButtonLoadSequence", F2), Path.Combine(Temp, "Gap.seq"))
        Assert.Contains(Messages, Function(m) m.Contains("Pattern file not found") AndAlso m.Contains("Missing.pat"))
        Assert.Equal({"90.3.Gap", "Two"}, Rows(0))
        Assert.Equal("90 BPM - 888.89 ms - 3 BP Measure", Ctl("LabelSequenceBPM", F2).Text)

        ' A sequence with only a header line has no patterns to list.
        File.WriteAllLines(Path.Combine(Temp, "None.seq"), {"90.3.None"})
        Click(Ctl("ButtonLoadSequence", F2), Path.Combine(Temp, "None.seq"))
        Assert.Contains(Messages, Function(m) m.Contains("There are no Patterns in this Sequence"))
    End Sub

    <Fact>
    Public Sub SequenceEditor_SelectsCopiesPastesMovesRemovesAndClearsRows()
        AddTwoPatterns()
        SelectRow(2)
        ' Clicking the selected row 2 loads Two into the editor; m_volumes(4 × 96) is channel 5,
        ' hit 1, which Two sets to 5.
        Raise(Ctl("ListBoxSequence0", F3), "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 40, 0))
        Assert.Equal("Two", Ctl("TextBoxPatternName", F2).Text)
        Assert.Equal(5, Field("m_volumes")(4 * 96))

        Messages.Clear()
        SelectRow(1)
        ' The steps are traced against the six messages asserted below. Paste before any copy
        ' gives the first message, and Up on row 1 the second. Row 1 (Pattern1) is then copied and
        ' pasted after Two at row 3. Down on the last row gives the third message, and Down on row
        ' 1 swaps Pattern1 and Two.
        Click(Ctl("ButtonPaste", F3))
        Click(Ctl("ButtonUp", F3))
        Click(Ctl("ButtonCopy", F3))
        SelectRow(2)
        Click(Ctl("ButtonPaste", F3))
        Assert.Equal({"120.4.Song", "Pattern1", "Two", "Pattern1"}, Rows(0))
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Two.pat", "Pattern1.pat"}, Rows(1))
        Assert.Equal({"120.4.Song", Pattern1, Two, Pattern1}, Rows(2))
        SelectRow(3)
        Click(Ctl("ButtonDown", F3))
        SelectRow(1)
        Click(Ctl("ButtonDown", F3))
        Assert.Equal({"120.4.Song", "Two", "Pattern1", "Pattern1"}, Rows(0))
        Assert.Equal({"120.4.Song", Two, Pattern1, Pattern1}, Rows(2))
        SelectRow(0)
        ' Remove and Copy on the header row 0 each give a message. Moving row 2 up puts Two back
        ' at row 2, and removing it leaves two Pattern1 rows. Copy with no row selected gives the
        ' last message.
        Click(Ctl("ButtonRemove", F3))
        Click(Ctl("ButtonCopy", F3))
        SelectRow(2)
        Click(Ctl("ButtonUp", F3))
        SelectRow(2)
        Click(Ctl("ButtonRemove", F3))
        Assert.Equal({"120.4.Song", "Pattern1", "Pattern1"}, Rows(0))
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Pattern1.pat"}, Rows(1))
        SelectRow(-1)
        Click(Ctl("ButtonCopy", F3))
        Assert.Equal({"You must copy an item before you can paste the item", "You cannot move this item up",
                      "You cannot move this item down", "You cannot delete Item 0", "You cannot copy item 0",
                      "Please select an item in the Listbox"}, Messages)

        Click(Ctl("ButtonClear", F3))
        ' Clear leaves only the header row in each list.
        Assert.Equal(1, Rows(0).Length)
        Assert.Equal(1, Rows(2).Length)
    End Sub

    <Fact>
    Public Sub PlaySequence_PlaysThePatternsInTurnAtTheSequenceTempoUntilStop()
        Start()
        File.Copy(Pattern1, Path.Combine(Temp, "Pattern1.pat"))
        ' Pattern1 is copied beside Fast.seq so both entries resolve from Temp; the 200 BPM header
        ' overrides Pattern1's own 120.
        File.WriteAllLines(Path.Combine(Temp, "Fast.seq"), {"200.4.Fast", "Pattern1.pat", "Two.pat"})
        Click(Ctl("ButtonLoadSequence", F2), Path.Combine(Temp, "Fast.seq"))
        Plays()
        Click(Ctl("ButtonPlaySequence", F2))
        Pump(1500)
        Click(Ctl("ButtonStopSequence", F2))
        Pump(2000, Function() Ctl("ButtonPlaySequence", F2).Enabled)
        Dim hits As List(Of Play) = Plays()
        ' At 200 BPM a hit lasts 12.5 ms: Pattern1's hat comes 12 hits after its first, and Two's tom
        ' 96 hits after it, with nothing of Two before.
        Dim tom As Integer = Field("PlayChannel5")
        Assert.Equal(Field("PlayChannel1"), hits(0).Channel)
        Assert.Equal(Field("PlayChannel3"), hits(3).Channel)
        Assert.InRange(hits(3).Ms - hits(0).Ms, 145, 155)
        Dim first = hits.First(Function(h) h.Channel = tom)
        ' Pattern1's full 96 hits at 12.5 ms (1200 ms) play before Two's first tom, so 1.5 s of
        ' playback reaches it.
        Assert.InRange(first.Ms - hits(0).Ms, 1190, 1210)
        Assert.True(Ctl("ButtonPlaySequence", F2).Enabled)
        Assert.False(Ctl("ButtonStopSequence", F2).Enabled)
        Pump(300)
        Assert.Empty(Plays())
    End Sub

    <Fact>
    Public Sub AddToSequence_WithoutAName_KeepsOneHeaderRow()
        Start()
        Click(Ctl("ButtonLoadPattern", F2), Pattern1)
        Click(Ctl("ButtonAddSequence", F2))
        Click(Ctl("ButtonAddSequence", F2))
        ' Without a name, the header keeps the placeholder name, and a second add appends a row
        ' under the same single header.
        Assert.Equal({"120.4.Enter Sequence Name", "Pattern1", "Pattern1"}, Rows(0))
        Assert.Equal({"120.4.Enter Sequence Name", "Pattern1.pat", "Pattern1.pat"}, Rows(1))
    End Sub

    <Fact>
    Public Sub AddToSequence_AfterSavingThePatternUnderANewName_CopiesThatFile()
        AddTwoPatterns()
        Dim name As Control = Ctl("TextBoxPatternName", F2)
        name.Text = "Three"
        Raise(name, "KeyUp", New KeyEventArgs(Keys.E))
        Click(Ctl("ButtonSavePattern", F2), Path.Combine(Temp, "Three.pat"))
        Click(Ctl("ButtonAddSequence", F2))
        ' After renaming and saving the edited pattern as Three.pat, the add lists that new file
        ' rather than Two.pat.
        Assert.Equal({"120.4.Song", "Pattern1.pat", "Two.pat", "Three.pat"}, Rows(1))
        Dim folder As String = Path.Combine(Temp, "Songs")
        Directory.CreateDirectory(folder)
        Click(Ctl("ButtonSaveSequence", F2), Path.Combine(folder, "Song.seq"))
        Assert.Equal("120.4.Three", File.ReadLines(Path.Combine(folder, "Three.pat")).First())
        ' Saving the sequence copies Three.pat with its new header, while Two.pat keeps its own.
        Assert.Equal("120.4.Two", File.ReadLines(Path.Combine(folder, "Two.pat")).First())
    End Sub

    <Fact>
    Public Sub AddAndPaste_StayUnsavedWhenAPatternRowIsSelected()
        AddTwoPatterns()
        Dim folder As String = Path.Combine(Temp, "Songs")
        Directory.CreateDirectory(folder)
        For Each edit As String In {"ButtonAddSequence", "ButtonPaste"}
            ' Each round saves first, so the save button starts disabled. Then row 1 is copied and
            ' the edit made, and row 1 is clicked to load its pattern; the sequence must still
            ' show as unsaved after that.
            Click(Ctl("ButtonSaveSequence", F2), Path.Combine(folder, edit & ".seq"))
            SelectRow(1)
            Click(Ctl("ButtonCopy", F3))
            ' Paste lives on a different form from Add; the cast gives both branches of If one
            ' type.
            Click(Ctl(edit, If(edit = "ButtonPaste", CType(F3, Form), F2)))
            SelectRow(1)
            Raise(Ctl("ListBoxSequence0", F3), "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 20, 0))
            Assert.True(Ctl("ButtonSaveSequence", F2).Enabled, edit)
            Assert.Equal(Color.Thistle, Ctl("TextBoxSequenceName", F2).BackColor)
        Next
    End Sub

End Class
