' Handles the drum machine's file work: it loads one audio file into a BASS sample, and it saves
' or loads kit, pattern and sequence text files chosen through Windows file dialogs. A pattern
' file is a header line "BPM.Beats.Name" followed by one "CHn.level..." line per channel, and it
' is kept row for row in PatternArray. A sequence file has a header of the same shape, followed by
' pattern file names that are resolved against the sequence's folder. Sequences live in three
' parallel list boxes on f3 whose row 0 is the header; they hold pattern names, bare file names
' and full paths. BackGroundColor3 on one of the two BPM labels marks the active side, pattern or
' sequence, and BackGroundColor2 on a name box marks unsaved edits that the load handlers ask
' about.
Imports System.IO
Imports Un4seen.Bass
Partial Public Class DrumForm1
    Inherits System.Windows.Forms.Form

    ' decode samples for this pattern
    Public Sub DecodeSamples()
        MilliSeconds2 = 1000
        ' BASS_STREAM_DECODE makes a stream that is only pulled with BASS_ChannelGetData and never
        ' played, so its data can be copied into a sample.
        Decoder = Bass.BASS_StreamCreateFile(FileName1, 0, 0, BASSFlag.BASS_STREAM_DECODE)
        ' SampleLength first sizes the buffer from the byte count BASS gives for the value in
        ' MilliSeconds2 on this stream; the next call replaces it with the number of bytes
        ' actually decoded.
        SampleLength = Bass.BASS_ChannelSeconds2Bytes(Decoder, MilliSeconds2)
        Dim sampleData As Byte() = New Byte(SampleLength) {}
        ' From here SampleLength is the decoded byte count, and that count, not the buffer size,
        ' is what BASS_SampleCreate receives.
        SampleLength = Bass.BASS_ChannelGetData(Decoder, sampleData, SampleLength)
        Dim chinfo As BASS_CHANNELINFO = New BASS_CHANNELINFO()
        ' The rate, channel count and flags are read before the stream is freed, because the
        ' sample must be created in the same format as the decoded bytes.
        Bass.BASS_ChannelGetInfo(Decoder, chinfo)
        Bass.BASS_StreamFree(Decoder)
        ' The fourth argument is the maximum number of simultaneous playbacks of this sample, here
        ' three; BASS returns 0 as the handle when creation fails.
        Sample1 = Bass.BASS_SampleCreate(SampleLength, chinfo.freq, chinfo.chans, 3, chinfo.flags)
        If Sample1 = 0 Then
            f4.TextBox1.AppendText("Error: Loading sample " & FileName1 &
                                   vbNewLine)
        Else
            ' Copies the decoded bytes into the sample so it can be played later without reading
            ' the file again.
            Bass.BASS_SampleSetData(Sample1, sampleData)
        End If
    End Sub

    ''' <summary>
    ''' Writes KitArray as the kit file, then copies each listed sample file into KitPath so that
    ''' the kit folder holds its own copies of the sounds.
    ''' </summary>
    Private Sub f2_SaveKit() Handles f2.SaveKit
        Dim SaveKitFileDialog As New SaveFileDialog
        SaveKitFileDialog.InitialDirectory = InitialKitsDirectory
        SaveKitFileDialog.Filter = "kit files (*.kit)|*.kit"
        SaveKitFileDialog.Title = "Save a Drum Kit File"
        SaveKitFileDialog.RestoreDirectory = True
        SaveKitFileDialog.FileName = KitFile

        If SaveKitFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                KitFile = SaveKitFileDialog.FileName
                FileData = ""
                ' Empty entries are skipped, so the file holds only used rows; KitArray(0) is the
                ' kit name stored by the kit-name key-up handler.
                KitArrayLength = KitArray.GetUpperBound(0)
                For i As Integer = 0 To KitArrayLength
                    If KitArray(i) = "" Then
                    Else
                        FileData &= KitArray(i) & vbNewLine
                    End If
                Next
                My.Computer.FileSystem.WriteAllText(KitFile, FileData, False)
                ' Write Samples
                FileData = ""
                ' SamplePathArray and KitArray are walked by the same index: entry i of
                ' SamplePathArray is the folder of the sample named KitArray(i), and the two are
                ' joined directly, so the folder text has to end in its separator.
                SamplePathArrayLength = SamplePathArray.GetUpperBound(0)
                For i As Integer = 0 To SamplePathArrayLength
                    If SamplePathArray(i) = "" Then
                    Else
                        FilePath1 = SamplePathArray(i) & KitArray(i)
                        FilePath2 = KitPath & "\" & KitArray(i)
                        ' A file of the same name already in KitPath is kept as it is, and
                        ' CopyFile is also told not to overwrite.
                        If My.Computer.FileSystem.FileExists(FilePath2) Then
                        Else
                            My.Computer.FileSystem.CopyFile(FilePath1, FilePath2, False)
                        End If
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("Error: Cannot save Drum Kit file - " & KitFile & vbNewLine & ex.Message)
                ' Leaving here skips the colour reset below, so the name boxes stay marked unsaved
                ' and the save button stays enabled.
                Exit Sub
            End Try
            SaveKitFileDialog.Dispose()
            ' After a successful save, the kit name box and all nine sample name boxes return to
            ' the normal colour, and saving stays disabled until the kit name is edited again.
            f2.TextBoxDrumKitName.BackColor = BackGroundColor1
            TextBoxSample1Name.BackColor = BackGroundColor1
            TextBoxSample2Name.BackColor = BackGroundColor1
            TextBoxSample3Name.BackColor = BackGroundColor1
            TextBoxSample4Name.BackColor = BackGroundColor1
            TextBoxSample5Name.BackColor = BackGroundColor1
            TextBoxSample6Name.BackColor = BackGroundColor1
            TextBoxSample7Name.BackColor = BackGroundColor1
            TextBoxSample8Name.BackColor = BackGroundColor1
            TextBoxSample9Name.BackColor = BackGroundColor1
            f2.ButtonSaveKit.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads a pattern file into the editor after asking whether to drop unsaved pattern changes,
    ''' then makes the pattern side active.
    ''' </summary>
    Private Sub f2_LoadPattern() Handles f2.LoadPattern

        ' BackGroundColor2 on the pattern name box means unsaved edits; answering No leaves
        ' everything as it was.
        If f2.TextBoxPatternName.BackColor = BackGroundColor2 Then
            Response1 = MsgBox("Pattern" & msg1, Style1, Title1)
            If Response1 = MsgBoxResult.No Then Exit Sub ' No eXit
        End If
        Dim LoadPatternDialog As New OpenFileDialog
        LoadPatternDialog.RestoreDirectory = True
        LoadPatternDialog.InitialDirectory = InitialPatternDirectory
        LoadPatternDialog.Filter = "pat files (*.pat)|*.pat"
        LoadPatternDialog.Title = "Select a Drum Pattern file"

        If LoadPatternDialog.ShowDialog() = DialogResult.OK Then
            Try
                PatternFile = LoadPatternDialog.FileName
                PatternFile2 = System.IO.Path.GetFileName(LoadPatternDialog.FileName)
            Catch ex As Exception
                MessageBox.Show("Error: Cannot read drum pattern file - " & PatternFile & vbNewLine & ex.Message)
                Exit Sub
            End Try
            LoadPatternDialog.Dispose()
            ' LoadPattern sets PatternName, PatternBPM and PatternBeatsPerMeasure; because the
            ' pattern label has just been given BackGroundColor3, PatternOrSequenceFocus copies
            ' that tempo into BPM and BeatsPerMeasure.
            LoadPattern()
            LoadPatternOn = True
            EditPatternOn = False
            ControlsOn()
            f2.TextBoxPatternName.Text = PatternName
            f2.LabelPatternBPM.BackColor = BackGroundColor3
            f2.LabelSequenceBPM.BackColor = BackGroundColor1
            PatternOrSequenceFocus()
            ' UpdatePatternOrSequence then rebuilds PatternArray(0) from the name box and the
            ' loaded tempo, and refreshes the tempo label.
            UpdatePatternOrSequence()
            DisplayForm1()
        End If
    End Sub
    ''' <summary>
    ''' Loads PatternFile: the header "BPM.Beats.Name" into the pattern settings, and each channel
    ''' line "CHn.level.level..." into that channel's hit array and the editor.
    ''' </summary>
    Private Sub LoadPattern()
        ReadPatternFile()
        ' Fields are split on dots, so in a header such as "120.4.Rock" field 0 is the BPM, field
        ' 1 the beats per measure and field 2 the name; text after any further dot is not used.
        PatternFileArray = Split(PatternArray(0), ".") ' Get Pattern BPM, Beats and Name
        PatternBPM = PatternFileArray(0)
        PatternBeatsPerMeasure = PatternFileArray(1)
        PatternName = PatternFileArray(2)
        For Channel As Integer = 1 To Channels
            ' Hits refers to the channel's array stored in ChannelHitArray, so the writes below
            ' change that stored array directly.
            Dim Hits As Integer() = ChannelHitArray(Channel)
            ' Field 0 of a channel line is the "CHn" label, so field Hit lines up with hit number
            ' Hit, which runs from 1 to m_hits.
            TempArray = Split(PatternArray(Channel), ".")
            ' Val turns each field into a number and gives 0 for text that does not start with
            ' one.
            For Hit As Integer = 1 To m_hits
                ' A line with fewer fields leaves the hits after its end silent.
                If Hit <= TempArray.GetUpperBound(0) Then Hits(Hit) = Val(TempArray(Hit)) Else Hits(Hit) = 0
                ' m_volumes holds all channels in one flat block of m_hits entries per channel;
                ' with m_hits 16, channel 2 hit 3 lands at 16 + 3 - 1 = 18.
                m_volumes((Channel - 1) * m_hits + Hit - 1) = Hits(Hit)
            Next
        Next
        ' Invalidate asks the form to repaint so that the grid shows the new levels.
        Me.Invalidate()
    End Sub
    ' Reads Pattern File, but make sure PatternFile is created first
    Private Sub ReadPatternFile()
        ' Each line read is echoed to f4.TextBox1 as "index - text", so that box is cleared first.
        f4.TextBox1.Text = ""
        ' Counter is the index of the last row stored; it stays -1 for an empty file, and the
        ' padding loop below then starts at row 0.
        Counter = -1
        Try
            Using ReadPatternFile As Microsoft.VisualBasic.FileIO.TextFieldParser = My.Computer.FileSystem.OpenTextFieldParser _
                (PatternFile)
                ReadPatternFile.TextFieldType = FileIO.FieldType.Delimited
                ' The delimiter is the literal text chr(13), so an ordinary line comes back whole
                ' as field 0, and only that field is kept as the row.
                ReadPatternFile.Delimiters = New String() {"chr(13)"}
                ReadPatternFile.HasFieldsEnclosedInQuotes = False
                While ReadPatternFile.EndOfData = False
                    Counter += 1
                    Try
                        TempArray2 = ReadPatternFile.ReadFields()
                        TempString2 = TempArray2(0)
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        f4.TextBox1.AppendText("Error Loading Pattern File" & vbNewLine)
                        ' A malformed line ends the read here, before the padding loop, so rows
                        ' after the last good one keep what they held before.
                        Exit Sub
                    End Try
                    f4.TextBox1.AppendText(Counter & " - " & TempString2 & vbNewLine)
                    ' Line n of the file becomes PatternArray(n): row 0 holds the header, and rows
                    ' 1 onward hold the channel lines.
                    PatternArray(Counter) = TempString2
                End While
            End Using
        Catch ex As Exception
            MessageBox.Show("Error: Cannot Read pattern file - " & PatternFile & vbNewLine & ex.Message)
            Exit Sub
        End Try
        f4.TextBox1.AppendText(vbNewLine)
        Dim PatternExtension As String = ""
        ' Builds one ".0" per hit, which is the text of a silent channel.
        For i As Integer = 0 To m_hits - 1
            PatternExtension = PatternExtension & ".0"
        Next
        ' Rows the file did not supply, up to Channels, get silent lines; with m_hits 4 and a file
        ' of a header plus five channel lines, Counter ends at 5, so row 6 becomes "CH6.0.0.0.0"
        ' and the rows after it follow the same form.
        For i As Integer = Counter + 1 To Channels
            PatternArray(i) = "CH" & i & PatternExtension
            f4.TextBox1.AppendText(i & " - " & PatternArray(i) & vbNewLine)
        Next
    End Sub
    ''' <summary>
    ''' Saves PatternArray as a pattern file; a name is required first, because
    ''' UpdatePatternOrSequence puts it into the header row.
    ''' </summary>
    Private Sub f2_SavePattern() Handles f2.SavePattern
        If f2.TextBoxPatternName.Text = "" Then
            f2.TextBoxPatternName.BackColor = BackGroundColor2
            MsgBox("Please Enter a Pattern Name")
            Exit Sub ' No eXit
        End If

        Dim SavePatternDialog As New SaveFileDialog
        SavePatternDialog.InitialDirectory = InitialPatternDirectory
        SavePatternDialog.Filter = "pat files (*.pat)|*.pat"
        SavePatternDialog.Title = "Save a Drum Pattern file"
        SavePatternDialog.RestoreDirectory = True
        SavePatternDialog.FileName = PatternFile

        If SavePatternDialog.ShowDialog() = DialogResult.OK Then
            Dim fileData1 As String
            Try
                PatternFile = SavePatternDialog.FileName
                fileData1 = ""
                ' Rows are written in index order and empty rows are left out; because loading
                ' puts line n into row n, the file reloads into the same rows only when no earlier
                ' row is empty.
                PatternArraylength = PatternArray.GetUpperBound(0)
                For i As Integer = 0 To PatternArraylength
                    If PatternArray(i) = "" Then
                    Else
                        fileData1 = fileData1 & PatternArray(i) & vbNewLine
                    End If
                Next
                My.Computer.FileSystem.WriteAllText _
                                (PatternFile, fileData1, False)
            Catch ex As Exception
                MessageBox.Show("Cannot save pattern file: " & PatternFile & vbNewLine & ex.Message)
                Exit Sub
            End Try
            SavePatternDialog.Dispose()
            ' EditPatternOn is cleared before ControlsOn runs, and the pattern side is made active
            ' again; the name box keeps its colour.
            EditPatternOn = False
            ControlsOn()
            f2.LabelPatternBPM.BackColor = BackGroundColor3
            f2.LabelSequenceBPM.BackColor = BackGroundColor1
            PatternOrSequenceFocus()
        End If
    End Sub

    ''' <summary>
    ''' Loads a sequence file after confirming that unsaved pattern and sequence edits may be
    ''' dropped; DisplayForm3 runs before the file dialog opens.
    ''' </summary>
    Private Sub f2_LoadSequence() Handles f2.LoadSequence
        If f2.TextBoxPatternName.BackColor = BackGroundColor2 Then
            Response1 = MsgBox(" Your Pattern" & msg1, Style1, Title1)
            If Response1 = MsgBoxResult.No Then Exit Sub ' No exit
        End If
        If f2.TextBoxSequenceName.BackColor = BackGroundColor2 Then
            Response1 = MsgBox("Your Sequence" & msg1, Style1, Title1)
            If Response1 = MsgBoxResult.No Then Exit Sub
        End If
        DisplayForm3()
        Dim LoadSequenceDialog As New OpenFileDialog
        LoadSequenceDialog.RestoreDirectory = True
        LoadSequenceDialog.InitialDirectory = InitialSequenceDirectory
        LoadSequenceDialog.Filter = "Sequence files (*.seq)|*.seq"
        LoadSequenceDialog.Title = "Load a Sequence file"
        If LoadSequenceDialog.ShowDialog() = DialogResult.OK Then
            Try
                SequenceFile = LoadSequenceDialog.FileName
                ' SequencePath ends in a backslash because LoadSequence joins it directly to each
                ' pattern file name listed in the file.
                SequencePath = System.IO.Path.GetDirectoryName(LoadSequenceDialog.FileName) & "\"
                LoadSequenceDialog.InitialDirectory = SequencePath
            Catch ex As Exception
                MessageBox.Show("Error: Cannot read Sequence file - " & SequenceFile & vbNewLine & ex.Message)
                Exit Sub
            End Try
            LoadSequenceDialog.Dispose()
            ' LoadSequence rebuilds the three lists and sets the sequence tempo and name; giving
            ' the sequence label BackGroundColor3 below makes PatternOrSequenceFocus copy that
            ' tempo into BPM and BeatsPerMeasure.
            LoadSequence()
            LoadSequenceOn = True
            EditSequenceOn = False
            EditPatternOn = False
            ControlsOn()
            f2.TextBoxSequenceName.Text = SequenceName
            f2.LabelPatternBPM.BackColor = BackGroundColor1
            f2.LabelSequenceBPM.BackColor = BackGroundColor3
            PatternOrSequenceFocus()
            UpdatePatternOrSequence()
            DisplayForm1()
        End If
    End Sub
    ''' <summary>
    ''' Appends the current pattern as a new row of the sequence, and creates a placeholder header
    ''' when no sequence name has been typed yet.
    ''' </summary>
    Private Sub f2_AddSequence() Handles f2.AddSequence
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        PatternOrSequenceFocus()
        ' Making the sequence side active copies SequenceBPM and SequenceBeatsPerMeasure into the
        ' shared tempo before anything is added.
        UpdatePatternOrSequence()
        AddSequenceOn = True
        ControlsOn()
        f2.TextBoxSequenceName.Enabled = True

        ' No Sequence Name
        If f2.TextBoxSequenceName.Text = "" Then
            f2.TextBoxSequenceName.BackColor = BackGroundColor2
            ' A new sequence takes the tempo currently held in BPM and BeatsPerMeasure.
            SequenceBPM = BPM
            SequenceBeatsPerMeasure = BeatsPerMeasure
            SequenceData = SequenceBPM & "." & SequenceBeatsPerMeasure & ".Enter Sequence Name"
            ' The placeholder keeps row 0 reserved for the sequence header before any pattern is
            ' added, e.g. "120.4.Enter Sequence Name". Lists that already hold a header keep it.
            If f3.ListBoxSequence0.Items.Count = 0 Then
                f3.ListBoxSequence0.Items.Insert(0, SequenceData)
                f3.ListBoxSequence1.Items.Insert(0, SequenceData)
                f3.ListBoxSequence2.Items.Insert(0, SequenceData)
            End If
            MsgBox("Please Enter a Sequence Name")
        End If

        ' No Pattern
        If f2.TextBoxPatternName.Text = "" Then
            f2.TextBoxPatternName.BackColor = BackGroundColor2
            MsgBox("Please Enter a Pattern Name")
            Exit Sub ' No Pattern
        End If

        ' ListboxIndex is the row the new pattern will take; the lists can still be empty here
        ' when a sequence name was typed but no header row exists, and then nothing is added.
        ListboxIndex = f3.ListBoxSequence0.Items.Count
        If f3.ListBoxSequence0.Items.Count = 0 Then
            MsgBox("Please create a Sequence Name")
            Exit Sub
        End If

        ' Each of the three lists gets one row for the new pattern, so row indexes stay aligned
        ' across them.
        f3.ListBoxSequence0.Items.Add(PatternName)
        ' The bare file name of the pattern last loaded or saved.
        f3.ListBoxSequence1.Items.Add(System.IO.Path.GetFileName(PatternFile))
        ' The full path is what f2_SaveSequence copies from when the sequence is saved to a
        ' different folder.
        f3.ListBoxSequence2.Items.Add(PatternFile)
        f4.TextBox1.AppendText(vbNewLine)
        AddSequenceOn = True
        ControlsOn()
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        PatternOrSequenceFocus()
        ' The sequence name is marked unsaved and saving is enabled, because the list now differs
        ' from any saved file.
        f2.TextBoxSequenceName.BackColor = BackGroundColor2
        EditSequenceOn = True
        f2.ButtonSaveSequence.Enabled = True
        f3.BringToFront()
    End Sub
    ''' <summary>
    ''' Rebuilds the three sequence lists from SequenceFile: the first line fills row 0 of each list
    ''' and sets the sequence tempo and name, and each later line names a pattern file in
    ''' SequencePath whose header supplies its display name.
    ''' </summary>
    Public Sub LoadSequence()
        Counter = -1
        TempString = ""
        f4.TextBox1.Text = ""
        ' The lists are cleared first so that row indexes follow the line order of the file, less
        ' any skipped patterns.
        f3.ListBoxSequence0.Items.Clear()
        f3.ListBoxSequence1.Items.Clear()
        f3.ListBoxSequence2.Items.Clear()
        ' Open Sequence File
        Try
            Using ReadSequenceFile As Microsoft.VisualBasic.FileIO.TextFieldParser = My.Computer.FileSystem.OpenTextFieldParser _
                (SequenceFile)
                ReadSequenceFile.TextFieldType = FileIO.FieldType.Delimited
                ReadSequenceFile.Delimiters = New String() {"chr(13)"}
                ReadSequenceFile.HasFieldsEnclosedInQuotes = False
                While ReadSequenceFile.EndOfData = False
                    Counter += 1
                    Try
                        TempArray = ReadSequenceFile.ReadFields()
                        TempString = TempArray(0)
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        f4.TextBox1.AppendText("Error Loading Sequence File" & vbNewLine)
                        Exit Sub
                    End Try

                    ' The first line read is the sequence header; it is stored unchanged in all
                    ' three lists and split on dots into tempo, beats and name.
                    If Counter = 0 Then
                        ' Sequence File Name
                        f3.ListBoxSequence0.Items.Add(TempString)
                        f3.ListBoxSequence1.Items.Add(TempString)
                        f3.ListBoxSequence2.Items.Add(TempString)
                        SequenceDataArray = Split(TempString, ".")
                        SequenceBPM = SequenceDataArray(0)
                        SequenceBeatsPerMeasure = SequenceDataArray(1)
                        SequenceName = SequenceDataArray(2)

                    Else
                        ' Patterns in Sequence  File Name
                        PatternFile = SequencePath & TempString ' Get Pattern FileName for the Sequence File
                        ' Each pattern that exists is read in full only to take the name from its
                        ' header; afterwards PatternArray and the pattern tempo fields hold the
                        ' last pattern found.
                        If My.Computer.FileSystem.FileExists(PatternFile) Then
                            ReadPatternFile() ' Read Pattern File
                            PatternFileArray = Split(PatternArray(0), ".") ' Get Pattern BPM, Beats and Name
                            PatternBPM = PatternFileArray(0)
                            PatternBeatsPerMeasure = PatternFileArray(1)
                            PatternName = PatternFileArray(2)
                            f3.ListBoxSequence0.Items.Add(PatternName)
                            f3.ListBoxSequence1.Items.Add(TempString)
                            ' Row 2 keeps the full path built from SequencePath, which
                            ' f2_SaveSequence compares with the target folder to decide whether to
                            ' copy.
                            f3.ListBoxSequence2.Items.Add(SequencePath & TempString)
                        Else
                            ' A missing pattern is reported and left out of all three lists, so
                            ' the rows stay aligned.
                            MsgBox("Error: Pattern file not found" & vbNewLine & " FileName = " & PatternFile & vbNewLine & "Skipping this file")
                        End If
                    End If
                End While
            End Using

        Catch ex As Exception
            MessageBox.Show("Error: Cannot Read sequence file - " & SequenceFile & vbNewLine & ex.Message)
            Exit Sub
        End Try
        If Counter = 0 Then
            MessageBox.Show("Error: There are no Patterns in this Sequence " & vbNewLine & SequenceFile)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves the sequence: copies each pattern file into the folder chosen for the sequence, then
    ''' writes the header and the pattern file names from ListBoxSequence1, one per line.
    ''' </summary>
    Private Sub f2_SaveSequence() Handles f2.SaveSequence
        If f2.TextBoxSequenceName.Text = "" Then
            f2.TextBoxSequenceName.BackColor = BackGroundColor2
            MsgBox("Please Enter a Sequence Name")
            Exit Sub ' No Sequence Name
        End If

        Dim SequenceDialog As New SaveFileDialog
        SequenceDialog.InitialDirectory = InitialSequenceDirectory
        SequenceDialog.Filter = "Sequence files (*.seq)|*.seq"
        SequenceDialog.Title = "Save a Sequence File"
        SequenceDialog.RestoreDirectory = True
        SequenceDialog.FileName = SequenceFile

        If SequenceDialog.ShowDialog() = DialogResult.OK Then
            Try
                SequenceFile = SequenceDialog.FileName
                SequencePath = System.IO.Path.GetDirectoryName(SequenceDialog.FileName) & "\"
                f4.TextBox1.Text = ""
                ' Create Pattern File for All Patterns in Sequence
                FileData = ""
                ' Row 0 is the header, so copying starts at row 1; a pattern stored in another
                ' folder is copied next to the sequence file under its bare name, and one already
                ' in that folder is skipped because the two paths match.
                ListboxIndex = f3.ListBoxSequence0.Items.Count - 1
                For i As Integer = 1 To ListboxIndex
                    FilePath1 = f3.ListBoxSequence2.Items(i)
                    FilePath2 = SequencePath & f3.ListBoxSequence1.Items(i)
                    If FilePath1 = FilePath2 Then
                    Else
                        ' Overwrite is allowed, so a file of the same name in the sequence folder
                        ' is replaced by the listed pattern.
                        My.Computer.FileSystem.CopyFile(FilePath1, FilePath2, True)
                    End If
                Next
                ' Create Sequence File
                For i As Integer = 0 To ListboxIndex
                    ' Names are written without folders, and LoadSequence joins them to the folder
                    ' of the sequence file, which is why the patterns were copied there first.
                    FileData &= f3.ListBoxSequence1.Items(i).ToString() & vbNewLine
                Next
                ' False means the file is replaced rather than appended to.
                My.Computer.FileSystem.WriteAllText(SequenceFile, FileData, False)
            Catch ex As Exception
                MessageBox.Show("Error: Cannot save Sequence file - " & SequenceFile & vbNewLine & ex.Message)
                Exit Sub
            End Try
            SequenceDialog.Dispose()
            EditSequenceOn = False
            ControlsOn()
            f2.LabelPatternBPM.BackColor = BackGroundColor1
            f2.LabelSequenceBPM.BackColor = BackGroundColor3
            PatternOrSequenceFocus()
        End If
    End Sub

    ''' <summary>
    ''' Any keystroke in the kit name marks it unsaved, stores it as KitArray(0), which becomes the
    ''' first line of the kit file, and enables saving.
    ''' </summary>
    Private Sub f2_TextBoxKitNameKeyUp() Handles f2.TextBoxKitNameKeyUp
        f2.TextBoxDrumKitName.BackColor = BackGroundColor2
        KitName = f2.TextBoxDrumKitName.Text
        KitArray(0) = KitName
        f2.ButtonSaveKit.Enabled = True
    End Sub
    ''' <summary>
    ''' Double-clicking a name box only moves the active side and copies its tempo into BPM and
    ''' BeatsPerMeasure; unlike the label clicks, it does not rebuild the header.
    ''' </summary>
    Private Sub f2_TextBoxPatternNameDoubleClick() Handles f2.TextBoxPatternNameDoubleClick
        f2.LabelPatternBPM.BackColor = BackGroundColor3
        f2.LabelSequenceBPM.BackColor = BackGroundColor1
        PatternOrSequenceFocus()
    End Sub
    ''' <summary>
    ''' The sequence counterpart of the pattern double-click: it changes the active side and nothing
    ''' else.
    ''' </summary>
    Private Sub f2_TextBoxSequenceNameDoubleClick() Handles f2.TextBoxSequenceNameDoubleClick
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        PatternOrSequenceFocus()
    End Sub

    ''' <summary>
    ''' Clicking a label makes its side active, then writes the shared tempo back into that side's
    ''' fields and header through UpdatePatternOrSequence.
    ''' </summary>
    Private Sub f2_LabelPatternClick() Handles f2.LabelPatternClick
        f2.LabelPatternBPM.BackColor = BackGroundColor3
        f2.LabelSequenceBPM.BackColor = BackGroundColor1
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
    End Sub
    Private Sub f2_LabelSequenceClick() Handles f2.LabelSequenceClick
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
    End Sub

    ''' <summary>
    ''' Typing in the pattern name marks it unsaved, makes the pattern side active and rebuilds
    ''' PatternArray(0) with the new name on every key.
    ''' </summary>
    Private Sub f2_TextBoxPatternNamekeyUp() Handles f2.TextBoxPatternNamekeyUp
        f2.LabelPatternBPM.BackColor = BackGroundColor3
        f2.LabelSequenceBPM.BackColor = BackGroundColor1
        f2.TextBoxPatternName.BackColor = BackGroundColor2
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
        EditPatternOn = True
        ControlsOn()
    End Sub
    ''' <summary>
    ''' Typing in the sequence name marks it unsaved, makes the sequence side active and rewrites
    ''' row 0 of all three sequence lists on every key.
    ''' </summary>
    Private Sub f2_TextBoxSequenceNameKeyUp() Handles f2.TextBoxSequenceNameKeyUp
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        f2.TextBoxSequenceName.BackColor = BackGroundColor2
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
        EditSequenceOn = True
        ControlsOn()
    End Sub

    ''' <summary>
    ''' Copies the active side's stored tempo into BPM and BeatsPerMeasure; the active side is
    ''' whichever BPM label has BackGroundColor3, and when neither has it nothing changes.
    ''' </summary>
    Private Sub PatternOrSequenceFocus()
        ' Set Pattern or Sequence BBP/MS label backcolor
        If f2.LabelPatternBPM.BackColor = BackGroundColor3 Then
            BPM = PatternBPM
            BeatsPerMeasure = PatternBeatsPerMeasure
            f2.TextBoxPatternName.Enabled = True
        ElseIf f2.LabelSequenceBPM.BackColor = BackGroundColor3 Then
            BPM = SequenceBPM
            BeatsPerMeasure = SequenceBeatsPerMeasure
            f2.TextBoxSequenceName.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared BPM and BeatsPerMeasure back into the active side, updates its name and
    ''' header, and refreshes the labels; an empty name stops it after the box is marked, before
    ''' anything is written.
    ''' </summary>
    Private Sub UpdatePatternOrSequence()
        ' Set Pattern BPM
        If f2.LabelPatternBPM.BackColor = BackGroundColor3 Then
            If f2.TextBoxPatternName.Text = "" Then
                f2.TextBoxPatternName.BackColor = BackGroundColor2
                MsgBox("Please Enter a Pattern Name")
                Exit Sub ' No Pattern
            End If
            PatternBPM = BPM
            ' 240000 is four minutes in milliseconds, so at 120 BPM and 4 beats per measure the
            ' label shows 240000 / 120 / 4 = 500.00 ms.
            PatternMs = 240000 / PatternBPM / BeatsPerMeasure
            PatternBeatsPerMeasure = BeatsPerMeasure
            PatternName = f2.TextBoxPatternName.Text
            ' This is row 0, which f2_SavePattern writes as the file's first line, in the same
            ' dot-separated form that LoadPattern splits.
            PatternArray(0) = PatternBPM & "." & PatternBeatsPerMeasure & "." & PatternName
            f2.LabelPatternBPM.Text = PatternBPM & " BPM - " & Format(PatternMs, "#,##0.00") & " ms - " _
                & PatternBeatsPerMeasure & " BP Measure"
        ElseIf f2.LabelSequenceBPM.BackColor = BackGroundColor3 Then
            ' Set Sequence Name
            If f2.TextBoxSequenceName.Text = "" Then
                f2.TextBoxSequenceName.BackColor = BackGroundColor2
                MsgBox("Please Enter a Sequence Name")
                Exit Sub ' No Sequence Name
            End If
            SequenceBPM = BPM
            SequenceMs = 240000 / SequenceBPM / BeatsPerMeasure
            SequenceBeatsPerMeasure = BeatsPerMeasure
            SequenceName = f2.TextBoxSequenceName.Text
            SequenceData = SequenceBPM & "." & SequenceBeatsPerMeasure & "." _
                & SequenceName
            f2.LabelSequenceBPM.Text = SequenceBPM & " BPM - " & Format(SequenceMs, "#,##0.00") & " ms - " _
                    & SequenceBeatsPerMeasure & " BP Measure"
            ' Row 0 of each list is replaced in place, so each list must already hold a header
            ' row, supplied by LoadSequence or by the placeholder in f2_AddSequence.
            f3.ListBoxSequence0.Items.RemoveAt(0)
            f3.ListBoxSequence0.Items.Insert(0, SequenceData)
            f3.ListBoxSequence1.Items.RemoveAt(0)
            f3.ListBoxSequence1.Items.Insert(0, SequenceData)
            f3.ListBoxSequence2.Items.RemoveAt(0)
            f3.ListBoxSequence2.Items.Insert(0, SequenceData)
        End If
        ' These lines are reached only after the name check passes, or when neither label is
        ' active.
        f2.LabelBPM.Text = BPM
        f2.LabelBeatsPerMeasure.Text = BeatsPerMeasure
    End Sub

End Class
