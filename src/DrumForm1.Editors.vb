' Wires the control bar (f2), the sequence editor (f3) and the message window (f4) to this pattern
' editor form, and draws and edits the per-hit volume grid. Events from f2 and f3 change shared
' fields such as BPM, the three parallel sequence list boxes and the edit flags, then call
' ControlsOn. ControlsOn turns LoadKitOn, LoadPatternOn, EditPatternOn, LoadSequenceOn,
' EditSequenceOn and AddSequenceOn into enabled states across all forms. Background colours double
' as state: BackGroundColor3 on a BPM label marks whether the BPM buttons act on the pattern or
' the sequence, and BackGroundColor2 on a name box marks unsaved edits. VolumePanel must build the
' grid layout before painting; a mouse press selects a box, dragging changes its level, and
' SetHitLevel writes that level into the channel's hit array and PatternArray.
Imports System.Runtime.InteropServices
Imports System.Media
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class DrumForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies one BPM or beats-per-measure step, chosen by the tag of the f2 button pressed. BPM
    ''' is clamped to 50..200 and beats per measure to 1..4, so 195 plus 10 gives 200 and 1 minus 1
    ''' stays 1.
    ''' </summary>
    Private Sub f2_AdjustBPM() Handles f2.AdjustBPM
        Select Case f2.BPMButtonTag

            Case "1"   'buttonBeatsPerMinuteMinus10.tag = 1
                BPM = BPM - 10
                If BPM < 50 Then BPM = 50
            Case "2"   'buttonBeatsPerMinuteMinus1.tag
                BPM = BPM - 1
                If BPM < 50 Then BPM = 50
            Case "3"   'buttonBeatsPerMinutePlus1.tag = "3"
                BPM = BPM + 1
                If BPM > 200 Then BPM = 200
            Case "4"   'ButtonBeatsPerMinutePlus10.tag = "4"
                BPM = BPM + 10
                If BPM > 200 Then BPM = 200
            Case "5"   'ButtonBeatsPerMeasureMinus tag=5
                BeatsPerMeasure = BeatsPerMeasure - 1
                If BeatsPerMeasure < 1 Then BeatsPerMeasure = 1
            Case "6"  'ButtonBeatsPerMeasurePlus   tag=6
                BeatsPerMeasure = BeatsPerMeasure + 1
                If BeatsPerMeasure > 4 Then BeatsPerMeasure = 4

            ' An unknown tag exits here, before anything is updated or marked as edited.
            Case Else
                MsgBox("BPM case error")
                Exit Sub
        End Select

        ' Pushes the new values to whichever of pattern or sequence is current before the edit is
        ' flagged.
        UpdatePatternOrSequence()

        ' The BPM label coloured BackGroundColor3 is the one the BPM buttons act on, so only that
        ' item is marked edited. Its name box turns BackGroundColor2 to show unsaved changes.
        If f2.LabelPatternBPM.BackColor = BackGroundColor3 Then
            EditPatternOn = True
            f2.TextBoxPatternName.BackColor = BackGroundColor2
        ElseIf f2.LabelSequenceBPM.BackColor = BackGroundColor3 Then
            EditSequenceOn = True
            f2.TextBoxSequenceName.BackColor = BackGroundColor2
        End If

        ' Re-evaluated after the flags change, so the matching Save button becomes enabled.
        ControlsOn()

    End Sub

#Region "f3 Code "

    ''' <summary>
    ''' Loads the clicked sequence entry as the current pattern. The three f3 list boxes are
    ''' parallel: row 0 holds the sequence header, and each later row holds a display name plus the
    ''' two strings read as PatternFile2 and PatternFile.
    ''' </summary>
    Private Sub f3_ListBoxSelection() Handles f3.ListBoxSelection
        ' A count of 1 means only the header row is present, so there is no pattern to load.
        If f3.ListBoxSequence0.Items.Count = 1 Then
            MsgBox("Please add a pattern to the sequence")
            f3.ToolStripListBox.Text = "Info: Please add a pattern to the sequence"
            Exit Sub
        End If

        SelectedIndex2 = f3.ListBoxSequence0.SelectedIndex

        ' Row 0 is the header, so both it and an empty selection fall through to the first pattern
        ' row.
        If SelectedIndex2 = 0 Then
            SelectedIndex2 = 1
            'here selected index is a patern and can be pressed twice with no problems
        ElseIf SelectedIndex2 = -1 Then
            MsgBox("Please select an item in the Listbox")
            SelectedIndex2 = 1
        End If

        ' BackGroundColor2 on the pattern name marks unsaved pattern edits; answering No keeps
        ' them and exits before the selection changes.
        If f2.TextBoxPatternName.BackColor = BackGroundColor2 Then
            Response1 = MsgBox("Pattern" & msg1, Style1, Title1)

            If Response1 = vbNo Then Exit Sub
        End If

        ' All three lists get the same index, so the file strings read next belong to the chosen
        ' row.
        f3.ListBoxSequence0.SelectedIndex = SelectedIndex2
        f3.ListBoxSequence1.SelectedIndex = SelectedIndex2
        f3.ListBoxSequence2.SelectedIndex = SelectedIndex2

        PatternFile2 = f3.ListBoxSequence1.SelectedItem.ToString
        PatternFile = f3.ListBoxSequence2.SelectedItem.ToString
        LoadPattern()
        ' The flags are set before ControlsOn so the pattern controls are enabled and Save pattern
        ' is off for the freshly loaded pattern.
        LoadPatternOn = True
        EditPatternOn = False

        ControlsOn()

        f2.TextBoxPatternName.Text = PatternName
        ' Highlights the pattern BPM label so later BPM button presses act on this pattern, not
        ' the sequence.
        f2.LabelPatternBPM.BackColor = BackGroundColor3
        f2.LabelSequenceBPM.BackColor = BackGroundColor1

        PatternOrSequenceFocus()
        UpdatePatternOrSequence()

        ' Reset after the update calls, since a freshly loaded pattern has no unsaved changes.
        f2.TextBoxPatternName.BackColor = BackGroundColor1

        f3.ToolStripListBox.Text = "Info: You must save a pattern after editing it to hear the changes in a sequence playback"

    End Sub

    ''' <summary>
    ''' Remembers the selected row from all three lists in ListBoxItem0..2 for a later paste. The
    ''' text box shows the display name, and its non-empty text is what Paste checks for to know a
    ''' copy exists.
    ''' </summary>
    Private Sub f3_ListBoxCopy() Handles f3.ListBoxCopy

        SelectedIndex = f3.ListBoxSequence0.SelectedIndex

        If SelectedIndex = -1 Then
            MsgBox("Please select an item in the Listbox")
            Exit Sub
        End If

        ' Row 0 is the sequence header and is never copied.
        If SelectedIndex = 0 Then
            MsgBox("You cannot copy item 0")
            Exit Sub
        End If

        ListBoxItem0 = f3.ListBoxSequence0.SelectedItem.ToString
        f3.TextBoxSequenceEditor1.Text = ListBoxItem0

        f3.ListBoxSequence1.SelectedIndex = SelectedIndex
        f3.ListBoxSequence2.SelectedIndex = SelectedIndex
        ListBoxItem1 = f3.ListBoxSequence1.SelectedItem.ToString
        ListBoxItem2 = f3.ListBoxSequence2.SelectedItem.ToString

        f3.ToolStripListBox.Text = "Info: The pattern that is copied to the box below, can then be pasted after any pattern in the list."

    End Sub

    ''' <summary>
    ''' Inserts the copied row after the selected row, at the same index in all three lists, keeping
    ''' them aligned. Selecting row 0 pastes at row 1, just after the header.
    ''' </summary>
    Private Sub f3_ListBoxPaste() Handles f3.ListBoxPaste

        SelectedIndex = f3.ListBoxSequence0.SelectedIndex

        If SelectedIndex = -1 Then
            MsgBox("Please select an item in the Listbox")
            Exit Sub
        End If

        If f3.TextBoxSequenceEditor1.Text = "" Then
            MsgBox("You must copy an item before you can paste the item")
            Exit Sub
        End If

        f3.ListBoxSequence0.Items.Insert(SelectedIndex + 1, ListBoxItem0)
        f3.ListBoxSequence1.Items.Insert(SelectedIndex + 1, ListBoxItem1)
        f3.ListBoxSequence2.Items.Insert(SelectedIndex + 1, ListBoxItem2)

        ' Pasting counts as a sequence edit, so the name box turns BackGroundColor2 and Save
        ' sequence is enabled.
        f2.TextBoxSequenceName.BackColor = BackGroundColor2
        EditSequenceOn = True
        f2.ButtonSaveSequence.Enabled = True

        f3.ToolStripListBox.Text = "Info: Select a pattern and then paste the copied pattern, after that pattern."

    End Sub

    ''' <summary>
    ''' Moves the selected row up one place in each of the three lists; for example, row 3 is
    ''' removed and reinserted at row 2. Rows 0 and 1 are refused, so nothing is ever moved above
    ''' the header.
    ''' </summary>
    Private Sub f3_ListBoxUp() Handles f3.ListBoxUp

        SelectedIndex = f3.ListBoxSequence0.SelectedIndex

        If SelectedIndex = -1 Then
            MsgBox("Please select an item in the Listbox")
            Exit Sub
        End If

        If SelectedIndex = 0 Then
            MsgBox("You cannot move item 0")
            Exit Sub
        End If

        If SelectedIndex = 1 Then
            MsgBox("You cannot move this item up")
            Exit Sub
        End If

        ListBoxItem0 = f3.ListBoxSequence0.SelectedItem.ToString
        f3.ListBoxSequence0.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence0.Items.Insert(SelectedIndex - 1, ListBoxItem0)

        ' Lists 1 and 2 are selected at the same index before reading, since SelectedItem supplies
        ' the value to move.
        f3.ListBoxSequence1.SelectedIndex = SelectedIndex
        ListBoxItem0 = f3.ListBoxSequence1.SelectedItem.ToString
        f3.ListBoxSequence1.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence1.Items.Insert(SelectedIndex - 1, ListBoxItem0)

        f3.ListBoxSequence2.SelectedIndex = SelectedIndex
        ListBoxItem0 = f3.ListBoxSequence2.SelectedItem.ToString
        f3.ListBoxSequence2.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence2.Items.Insert(SelectedIndex - 1, ListBoxItem0)

        EditSequenceOn = True
        ControlsOn()
        f3.ToolStripListBox.Text = "Info: Select a pattern, then move it up in the sequence list."

    End Sub

    ''' <summary>
    ''' Moves the selected row one place down in all three lists; the header row and the last row
    ''' are refused.
    ''' </summary>
    Private Sub f3_ListBoxDown() Handles f3.ListBoxDown

        SelectedIndex = f3.ListBoxSequence0.SelectedIndex

        If SelectedIndex = -1 Then
            MsgBox("Please select an item in the Listbox")
            Exit Sub
        End If

        If SelectedIndex = 0 Then
            MsgBox("You cannot move this item down")
            Exit Sub
        End If

        ' Index plus one equal to the count means the selection is the last row, for example row 4
        ' of 5 items.
        If (SelectedIndex + 1) = f3.ListBoxSequence0.Items.Count Then
            MsgBox("You cannot move this item down")
            Exit Sub
        End If

        ListBoxItem0 = f3.ListBoxSequence0.SelectedItem.ToString
        f3.ListBoxSequence0.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence0.Items.Insert(SelectedIndex + 1, ListBoxItem0)

        f3.ListBoxSequence1.SelectedIndex = SelectedIndex
        ListBoxItem0 = f3.ListBoxSequence1.SelectedItem.ToString
        f3.ListBoxSequence1.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence1.Items.Insert(SelectedIndex + 1, ListBoxItem0)

        f3.ListBoxSequence2.SelectedIndex = SelectedIndex
        ListBoxItem0 = f3.ListBoxSequence2.SelectedItem.ToString
        f3.ListBoxSequence2.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence2.Items.Insert(SelectedIndex + 1, ListBoxItem0)

        EditSequenceOn = True
        ControlsOn()
        f3.ToolStripListBox.Text = "Info: Select a pattern, then move it down in the sequence list."

    End Sub

    ''' <summary>
    ''' Deletes the same row from all three lists so they stay aligned; the header row cannot be
    ''' removed.
    ''' </summary>
    Private Sub f3_ListBoxRemove() Handles f3.ListBoxRemove
        SelectedIndex = f3.ListBoxSequence0.SelectedIndex

        If SelectedIndex = -1 Then
            MsgBox("Please select an item in the Listbox")
            Exit Sub
        End If

        If SelectedIndex = 0 Then
            MsgBox("You cannot delete Item 0")
            Exit Sub
        End If

        f3.ListBoxSequence0.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence1.SelectedIndex = SelectedIndex
        f3.ListBoxSequence1.Items.RemoveAt(SelectedIndex)
        f3.ListBoxSequence2.SelectedIndex = SelectedIndex
        f3.ListBoxSequence2.Items.RemoveAt(SelectedIndex)
        EditSequenceOn = True
        ControlsOn()
        f3.ToolStripListBox.Text = "Info: Remove a pattern from the sequence list."

    End Sub

    ''' <summary>
    ''' Empties the sequence and rebuilds row 0 in all three lists as the header text
    ''' BPM.BeatsPerMeasure.Name. Later code that treats row 0 as the header still finds it there.
    ''' </summary>
    Private Sub f3_ListBoxClear() Handles f3.ListBoxClear

        f3.TextBoxSequenceEditor1.Text = ""
        f3.ListBoxSequence0.Items.Clear()
        f3.ListBoxSequence1.Items.Clear()
        f3.ListBoxSequence2.Items.Clear()
        f3.ToolStripListBox.Text = "Info: Load a sequence or add a pattern to create a new sequence."

        SequenceName = "Load a sequence"
        f2.TextBoxSequenceName.Text = SequenceName
        SequenceData = SequenceBPM & "." & SequenceBeatsPerMeasure & "." & SequenceName
        f3.ListBoxSequence0.Items.Insert(0, SequenceData)
        f3.ListBoxSequence1.Items.Insert(0, SequenceData)
        f3.ListBoxSequence2.Items.Insert(0, SequenceData)

        ' Makes the sequence label the BPM target and resets all sequence flags before ControlsOn,
        ' which then disables sequence play and save.
        f2.LabelPatternBPM.BackColor = BackGroundColor1
        f2.LabelSequenceBPM.BackColor = BackGroundColor3
        f2.TextBoxSequenceName.BackColor = BackGroundColor2
        PatternOrSequenceFocus()
        UpdatePatternOrSequence()
        LoadSequenceOn = False
        EditSequenceOn = False
        AddSequenceOn = False
        ControlsOn()

        ' Placed after ControlsOn so the f3 controls stay disabled whatever the flags produced.
        Dim ctl As Control
        For Each ctl In Me.f3.Controls  'stops glitch that adds a pattern to load or retview of the sequence
            ctl.Enabled = False
        Next

    End Sub

#End Region

#Region "Displays and FormClosings"
    ''' <summary>
    ''' Places this form 2 pixels below the control bar, so f2 must already be positioned for the
    ''' stack to line up.
    ''' </summary>
    Sub DisplayForm1()
        Me.WindowState = FormWindowState.Normal
        Me.Top = f2.Bottom + 2
        Me.Left = Me.Left
        Me.Text = "Drum Stik Pattern editor" & Version
        Me.Show()
    End Sub
    ''' <summary>
    ''' The control bar takes this form's current top-left corner; DisplayForm1 then moves this form
    ''' below it.
    ''' </summary>
    Sub DisplayForm2()
        f2.WindowState = FormWindowState.Normal
        f2.BringToFront()
        f2.Top = Me.Top
        f2.Left = Me.Left
        f2.Text = "Drum Stik Control Bar" & Version
        f2.Show()
    End Sub
    ''' <summary>
    ''' The sequence editor sits 2 pixels below this form, aligned on its left edge.
    ''' </summary>
    Sub DisplayForm3()
        f3.WindowState = FormWindowState.Normal
        f3.Top = Me.Bottom + 2
        f3.Left = Me.Left
        f3.Text = "Drum Stik Sequence Editor" & Version
        f3.Show()
    End Sub
    ''' <summary>
    ''' The message window shares this form's top and is offset 200 pixels to the right of its left
    ''' edge.
    ''' </summary>
    Sub DisplayForm4()
        f4.WindowState = FormWindowState.Normal
        f4.Top = Me.Top
        f4.Left = Me.Left + 200
        f4.Text = "Drum Stick Text Messages" & Version
        f4.Show()
    End Sub
#End Region

    Private Sub ButtonTextMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTextMessages.Click
        DisplayForm4()
    End Sub

#Region "Control Enabled True/False Code"

    ''' <summary>
    ''' Records every top-level control of the three forms as Name.True or Name.False. Each array
    ''' grows by one element per control with ReDim Preserve, and Counter starts at -1 so the first
    ''' entry lands at index 0.
    ''' </summary>
    Private Sub GetControlStates()


        Counter = -1
        Dim ctl As Control
        For Each ctl In Me.Controls 'for each none visible item am i missing something
            ReDim Preserve ControlStates1(Counter + 1)
            Counter += 1
            ControlStates1(Counter) = ctl.Name & "." & ctl.Enabled.ToString
        Next

        Counter = -1
        For Each ctl In Me.f2.Controls 'for each none visible item am i missing something
            ReDim Preserve ControlStates2(Counter + 1)
            Counter += 1
            ControlStates2(Counter) = ctl.Name & "." & ctl.Enabled.ToString
        Next

        Counter = -1
        For Each ctl In Me.f3.Controls 'for each none visible item am i missing something
            ReDim Preserve ControlStates3(Counter + 1)
            Counter += 1
            ControlStates3(Counter) = ctl.Name & "." & ctl.Enabled.ToString
        Next

    End Sub

    ''' <summary>
    ''' Restores the enabled states saved by GetControlStates, which must have filled all three
    ''' arrays first. Each entry is split on the dot, and its boolean is applied to every control on
    ''' that form with the matching name.
    ''' </summary>
    Private Sub RestoreControlStates()
        TempString = ""

        For Index As Integer = 0 To ControlStates1.GetUpperBound(0)
            TempString = ControlStates1(Index)
            TempArray = Split(TempString, ".")
            ' CBool turns the saved True or False text, written by Boolean.ToString, back into a
            ' Boolean.
            TempBoolean = CBool(TempArray(1))

            For Each ctl As Control In Me.Controls
                If ctl.Name = TempArray(0) Then
                    ctl.Enabled = TempBoolean
                End If
            Next
        Next

        For Index As Integer = 0 To ControlStates2.GetUpperBound(0)
            TempString = ControlStates2(Index)
            TempArray = Split(TempString, ".")
            TempBoolean = CBool(TempArray(1))

            For Each ctl As Control In f2.Controls
                If ctl.Name = TempArray(0) Then
                    ctl.Enabled = TempBoolean
                End If
            Next
        Next

        For Index As Integer = 0 To ControlStates3.GetUpperBound(0)
            TempString = ControlStates3(Index)
            TempArray = Split(TempString, ".")
            TempBoolean = CBool(TempArray(1))

            For Each ctl As Control In f3.Controls
                If ctl.Name = TempArray(0) Then
                    ctl.Enabled = TempBoolean
                End If
            Next
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Derives enabled states on all forms from the six edit flags, checked in a fixed order. With
    ''' no kit loaded, ControlsOff first disables nearly everything, and each later flag block then
    ''' re-enables only its own controls.
    ''' </summary>
    Private Sub ControlsOn()

        If LoadKitOn = True Then
            f2.ButtonLoadPattern.Enabled = True
            f2.ButtonLoadSequence.Enabled = True
            f2.TextBoxDrumKitName.Enabled = True
            TextBoxSample1Name.Enabled = True
            TextBoxSample2Name.Enabled = True
            TextBoxSample3Name.Enabled = True
            TextBoxSample4Name.Enabled = True
            TextBoxSample5Name.Enabled = True
            TextBoxSample6Name.Enabled = True
            TextBoxSample7Name.Enabled = True
            TextBoxSample8Name.Enabled = True
            TextBoxSample9Name.Enabled = True
            RadioButtonCH1.Enabled = True
            RadioButtonCH2.Enabled = True
            RadioButtonCH3.Enabled = True
            RadioButtonCH4.Enabled = True
            RadioButtonCH5.Enabled = True
            RadioButtonCH6.Enabled = True
            RadioButtonCH7.Enabled = True
            RadioButtonCH8.Enabled = True
            RadioButtonCH9.Enabled = True
            tbCH1Volume.Enabled = True
            tbCH2Volume.Enabled = True
            tbCH3Volume.Enabled = True
            tbCH4Volume.Enabled = True
            tbCH5Volume.Enabled = True
            tbCH6Volume.Enabled = True
            tbCH7Volume.Enabled = True
            tbCH8Volume.Enabled = True
            tbCH9Volume.Enabled = True

        Else
            ControlsOff()
        End If

        If LoadPatternOn = True Then
            f2.TextBoxPatternName.Enabled = True
            f2.ButtonAddSequence.Enabled = True
            f2.LabelPatternBPM.Enabled = True
            f2.ButtonBeatsPerMinuteMinus1.Enabled = True
            f2.ButtonBeatsPerMinuteMinus10.Enabled = True
            f2.ButtonBeatsPerMinutePlus1.Enabled = True
            f2.ButtonBeatsPerMinutePlus10.Enabled = True
            f2.ButtonBeatsPerMeasurePlus.Enabled = True
            f2.ButtonBeatsPerMeasureMinus.Enabled = True
            f2.LabelBPMAndMeasure.Enabled = True
            f2.LabelBPM.Enabled = True
            f2.LabelBeatsPerMeasure.Enabled = True
            f2.LabelBPMAndMeasure.BackColor = BackGroundColor3
            f2.LabelBPM.BackColor = BackGroundColor3
            f2.LabelBeatsPerMeasure.BackColor = BackGroundColor3
            ' Play buttons need both a pattern and a loaded kit; the same rule applies in the edit
            ' and sequence blocks below.
            If LoadKitOn = True Then f2.ButtonPlayPattern.Enabled = True
        Else
            f2.TextBoxPatternName.Enabled = False
            f2.ButtonAddSequence.Enabled = False
            f2.LabelPatternBPM.Enabled = False
        End If


        If EditPatternOn = True Then
            f2.TextBoxPatternName.Enabled = True
            f2.LabelPatternBPM.Enabled = True
            f2.ButtonSavePattern.Enabled = True
            If LoadKitOn = True Then f2.ButtonPlayPattern.Enabled = True
        Else
            f2.ButtonSavePattern.Enabled = False
            ' Clears the unsaved-pattern colour whenever pattern editing is off.
            f2.TextBoxPatternName.BackColor = BackGroundColor1
        End If

        If LoadSequenceOn = True Then

            ' Loading a sequence enables every f3 control and shows the sequence editor; adding
            ' one below does the same.
            For Each ctl As Control In f3.Controls
                ctl.Enabled = True
            Next
            DisplayForm3()
            f2.LabelSequenceBPM.Enabled = True
            f3.ToolStripListBox.Text = "Info: Click on a pattern name and then use a button"
            f2.ButtonBeatsPerMinuteMinus1.Enabled = True
            f2.ButtonBeatsPerMinuteMinus10.Enabled = True
            f2.ButtonBeatsPerMinutePlus1.Enabled = True
            f2.ButtonBeatsPerMinutePlus10.Enabled = True
            f2.ButtonBeatsPerMeasurePlus.Enabled = True
            f2.ButtonBeatsPerMeasureMinus.Enabled = True
            f2.LabelBPMAndMeasure.Enabled = True
            f2.LabelBPM.Enabled = True
            f2.LabelBeatsPerMeasure.Enabled = True
            f2.LabelBPMAndMeasure.BackColor = BackGroundColor3
            f2.LabelBPM.BackColor = BackGroundColor3
            f2.LabelBeatsPerMeasure.BackColor = BackGroundColor3
            If LoadKitOn = True Then f2.ButtonPlaySequence.Enabled = True

        Else
            f2.ButtonPlaySequence.Enabled = False
            f2.LabelSequenceBPM.Enabled = False
        End If

        If EditSequenceOn = True Then
            f2.ButtonSaveSequence.Enabled = True
        Else
            f2.TextBoxSequenceName.BackColor = BackGroundColor1
            f2.ButtonSaveSequence.Enabled = False
        End If

        If AddSequenceOn = True Then
            For Each ctl As Control In f3.Controls
                ctl.Enabled = True
            Next
            DisplayForm3()
            If LoadKitOn = True Then f2.ButtonPlaySequence.Enabled = True
        End If

        ' Enabled unconditionally at the end so that, even after ControlsOff, the user can still
        ' load a kit, read messages and close the program.
        f3.ToolStripListBox.Enabled = True
        ButtonTextMessages.Enabled = True
        f4.TextBox1.Enabled = True
        f2.ButtonLoadKit.Enabled = True
        f2.ButtonClose.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables controls on all three forms. Labels stay enabled on this form and on f3, but every
    ''' f2 control, labels included, is disabled and left for ControlsOn to turn back on.
    ''' </summary>
    Private Sub ControlsOff()

        For Each ctl As Control In Me.Controls ' this sub turns of all controls and the ones where the oposite is required will be handles at the begining of this module
            If TypeOf ctl Is Label Then
                ctl.Enabled = True
            Else
                ctl.Enabled = False
            End If
        Next

        For Each ctl As Control In Me.f2.Controls ' this sub turns of all controls and the ones where the oposite is required will be handles at the begining of this module
            ctl.Enabled = False
        Next

        For Each ctl As Control In Me.f3.Controls
            If TypeOf ctl Is Label Then
                ctl.Enabled = True
            Else
                ctl.Enabled = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Closing the control bar ends the whole application, not just that form.
    ''' </summary>
    Private Sub f2_ShutDown() Handles f2.ShutDown
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Prepares the volume grid: points and box bounds must be built before the first Paint, and an
    ''' m_selected of -1 means no box is being dragged. Double buffering avoids flicker as boxes are
    ''' repainted during a drag.
    ''' </summary>
    Public Sub VolumePanel()
        Me.DoubleBuffered = True
        InitPoints()
        InitVolumeBounds()
        m_selected = -1

    End Sub

#Region "Pattern editor"

    ''' <summary>
    ''' The lines between the banks, as start and end points, and the places of the beat numbers
    ''' above the banks.
    ''' </summary>
    Private Sub InitPoints()
        ' m_lines holds start and end points in pairs, so line k uses entries 2k and 2k+1, and
        ' bank 0 gets no line in front of it. Each line sits one pixel left of its bank's first
        ' box and ends at 22 + 57 * (Tracks - 1) + 50, the bottom of the last row of boxes.
        ReDim m_lines(gapCount * 2 - 1)
        ReDim m_strings(m_banks - 1)
        For Bank As Integer = 0 To m_banks - 1
            m_strings(Bank) = New Point(3 + Bank * s_bankWidth, 8)
            If Bank > 0 Then
                m_lines((Bank - 1) * 2) = New Point(2 + Bank * s_bankWidth, 22)
                m_lines((Bank - 1) * 2 + 1) = New Point(2 + Bank * s_bankWidth, 22 + 57 * (Tracks - 1) + 50)
            End If
        Next
    End Sub

    ''' <summary>
    ''' One box a hit: channel N's row stands beside its volume slider, and its 96 hits sit in 4
    ''' banks of one beat each, above ProgressBarPlay.
    ''' </summary>
    Private Sub InitVolumeBounds()
        ' Each bank, less a 2 pixel margin, is split evenly into HitsPerBeat boxes; integer
        ' division drops any remainder.
        Dim BoxWidth As Integer = (s_bankWidth - 2) \ HitsPerBeat
        For i As Integer = 0 To ArraySize
            ' i Mod m_hits is the hit within its channel row and i \ m_hits is the row; Hit \
            ' HitsPerBeat picks the bank and Hit Mod HitsPerBeat the slot inside it. Rows are 57
            ' pixels apart and 50 high, leaving a 7 pixel gap.
            Dim Hit As Integer = i Mod m_hits
            m_volumeBounds(i) = New Rectangle(3 + (Hit \ HitsPerBeat) * s_bankWidth + (Hit Mod HitsPerBeat) * BoxWidth,
                                              22 + 57 * (i \ m_hits), BoxWidth, 50)
        Next
    End Sub

    ''' <summary>
    ''' Maps a 1-based channel to its hit array; any other number, including 0, falls through to
    ''' CH9HitArray.
    ''' </summary>
    Private Function ChannelHitArray(ByVal Channel As Integer) As Integer()
        Select Case Channel
            Case 1
                Return CH1HitArray
            Case 2
                Return CH2HitArray
            Case 3
                Return CH3HitArray
            Case 4
                Return CH4HitArray
            Case 5
                Return CH5HitArray
            Case 6
                Return CH6HitArray
            Case 7
                Return CH7HitArray
            Case 8
                Return CH8HitArray
            Case Else
                Return CH9HitArray
        End Select
    End Function

    ''' <summary>
    ''' Paints each box with its level bar, drawing the selected box in its own colours, then draws
    ''' the bank divider lines and the 1-based bank numbers. Multiplying before the integer division
    ''' keeps precision: a 50 pixel box at level 3 gets a 30 pixel bar, drawn up from the bottom.
    ''' </summary>
    Private Sub DrumForm1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        g = e.Graphics
        For i As Integer = 0 To ArraySize
            Dim Bounds As Rectangle = m_volumeBounds(i)
            ' The bar rises level / 5 of the box.
            Dim BarHeight As Integer = Bounds.Height * m_volumes(i) \ 5
            If i = m_selected Then
                g.FillRectangle(m_selectedBackgroundBrush, Bounds)
                g.FillRectangle(m_selectedForegroundBrush, Bounds.X, Bounds.Bottom - BarHeight, Bounds.Width, BarHeight)
            Else
                g.FillRectangle(m_volumeBackgroundBrush, Bounds)
                g.FillRectangle(m_volumeForegroundBrush, Bounds.X, Bounds.Bottom - BarHeight, Bounds.Width, BarHeight)
            End If
            g.DrawRectangle(m_borderPen, Bounds)
        Next
        For i As Integer = 0 To gapCount - 1
            g.DrawLine(m_borderPen, m_lines(i * 2), m_lines(i * 2 + 1))
        Next
        For i As Integer = 0 To m_banks - 1
            g.DrawString((i + 1).ToString, m_textFont, m_textBrush, m_strings(i))
        Next
    End Sub

    ''' <summary>
    ''' Selects the first box under the pointer and sets its level at once, so a click alone edits a
    ''' hit. Clicks outside every box leave m_selected unchanged.
    ''' </summary>
    Private Sub DrumForm1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        For i As Integer = 0 To ArraySize
            If m_volumeBounds(i).Contains(e.Location) Then
                m_selected = i
                Me.Invalidate(m_volumeBounds(i))
                SetHitLevel(e.Y)
                Exit For
            End If
        Next
    End Sub

    Private Sub DrumForm1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        ' While a box is selected, dragging keeps editing that box even outside its bounds, since
        ' SetHitLevel clamps the level to 0..5.
        If m_selected <> -1 Then SetHitLevel(e.Y)
    End Sub

    Private Sub DrumForm1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        ' Releasing the button repaints the box in the normal colours and ends the drag.
        If m_selected <> -1 Then
            Me.Invalidate(m_volumeBounds(m_selected))
            m_selected = -1
        End If
    End Sub

    ''' <summary>
    ''' Sets the selected hit's level from the pointer's height in its box, 5 at the top and 0 at
    ''' the bottom, in the editor, the channel's hit array and its PatternArray line.
    ''' </summary>
    Private Sub SetHitLevel(ByVal Y As Integer)
        ' Level is the pointer's height above the box bottom, scaled to 0..5 and rounded: in a 50
        ' pixel box, 20 pixels up gives 20 * 5 / 50 = 2.
        Dim Bounds As Rectangle = m_volumeBounds(m_selected)
        Dim Level As Integer = Math.Max(0, Math.Min(5, CInt(Math.Round((Bounds.Bottom - Y) * 5 / Bounds.Height))))
        ' An unchanged level returns early, so mouse moves within one level step neither rebuild
        ' the line nor re-flag the pattern.
        If Level = m_volumes(m_selected) Then Exit Sub
        m_volumes(m_selected) = Level
        ' Boxes are numbered row by row, so when m_hits exceeds 3, index m_hits + 3 is channel 2,
        ' and its 1-based hit index is 3 + 1 = 4.
        Dim Channel As Integer = m_selected \ m_hits + 1
        Dim Hits As Integer() = ChannelHitArray(Channel)
        Hits(m_selected Mod m_hits + 1) = Level
        PatternArray(Channel) = "CH" & Channel
        For Hit As Integer = 1 To m_hits
            PatternArray(Channel) &= "." & Hits(Hit)
        Next
        Me.Invalidate(Bounds)
        ' Any level change marks the pattern as edited and refreshes the controls so Save pattern
        ' is enabled.
        EditPatternOn = True
        f2.TextBoxPatternName.BackColor = BackGroundColor2
        ControlsOn()
    End Sub

#End Region

End Class
