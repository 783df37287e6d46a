''' <summary>
''' A drum-machine control window whose button, text-box and label handlers do no work of their own:
''' each re-raises a parameterless public event, so the owning code subscribes to these events and
''' reads the form's state itself. The six tempo and measure buttons share one AdjustBPM event and
''' are told apart through BPMButtonTag, which is written just before the event is raised. On Load
''' the window's system menu loses its Close item, which also disables the title-bar X, so
''' ButtonClose and its ShutDown event become the form's own way to close.
''' </summary>
Public Class DrumForm2

    ' Disable the X closing the form
    Private Const MF_BYPOSITION As Integer = &H400
    Private Const MF_REMOVE As Integer = &H1000
    ''' <summary>
    ''' RemoveMenu deletes the item on its own; MF_DISABLED is only OR'd into the flags next to
    ''' MF_BYPOSITION, which makes the position argument a zero-based index rather than a command
    ''' ID.
    ''' </summary>
    Private Const MF_DISABLED As Integer = &H2

    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As IntPtr

    Private Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr

    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer

    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    ''' <summary>
    ''' Me.Handle already exists by Load, so the system menu can be edited here, before the window
    ''' is first shown.
    ''' </summary>
    Private Sub DrumForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisableCloseButton(Me.Handle)
    End Sub
    ' Event handlers
    ' ------------------------------------------------------------------------------------------------------------
    '  Following all needed to handle the causal chain of displaying events invoked by the form
    ' ------------------------------------------------------------------------------------------------------------
    Public Event PlayPattern()
    ''' <summary>
    ''' All events carry no arguments; subscribers must look at the form's controls or BPMButtonTag
    ''' to learn what changed.
    ''' </summary>
    Public Event StopPattern()
    Public Event PlaySequence()
    Public Event StopSequence()
    Public Event AddSequence()
    Public Event LoadPattern()
    Public Event SavePattern()
    Public Event LoadSequence()
    Public Event SaveSequence()
    Public Event LoadKit()
    Public Event SaveKit()
    Public Event TextBoxPatternNameDoubleClick()
    Public Event TextBoxPatternNamekeyUp()
    Public Event TextBoxSequenceNameDoubleClick()
    Public Event TextBoxSequenceNameKeyUp()
    Public Event TextBoxKitNameKeyUp()
    Public Event LabelSequenceClick()
    Public Event LabelPatternClick()

    Public Event ShutDown()
    Public Event AdjustBPM()

    ''' <summary>
    ''' Holds the Tag of the last tempo or measure button clicked, and is only meaningful while an
    ''' AdjustBPM handler runs. Tag is an Object converted implicitly to String, so a button with no
    ''' Tag leaves this Nothing.
    ''' </summary>
    Public BPMButtonTag As String = ""

    ' -------------------------------------------------------------------------------------------------------------------------
    ' Events raised from the form when buttons are clicked.
    ' -------------------------------------------------------------------------------------------------------------------------
    Private Sub ButtonPlayPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayPattern.Click
        RaiseEvent PlayPattern()
    End Sub

    Private Sub ButtonStopPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStopPattern.Click
        RaiseEvent StopPattern()
    End Sub
    Private Sub ButtonPlaySequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlaySequence.Click
        RaiseEvent PlaySequence()
    End Sub
    Private Sub ButtonStopSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStopSequence.Click
        RaiseEvent StopSequence()
    End Sub
    Private Sub ButtonAddSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddSequence.Click
        RaiseEvent AddSequence()
    End Sub
    Private Sub ButtonLoadPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadPattern.Click
        RaiseEvent LoadPattern()
    End Sub
    Private Sub ButtonSavePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSavePattern.Click
        RaiseEvent SavePattern()
    End Sub
    Private Sub ButtonLoadSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadSequence.Click
        RaiseEvent LoadSequence()
    End Sub
    Private Sub ButtonSaveSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveSequence.Click
        RaiseEvent SaveSequence()
    End Sub
    Private Sub ButtonLoadKit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadKit.Click
        RaiseEvent LoadKit()
    End Sub
    Private Sub ButtonSaveKit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveKit.Click
        RaiseEvent SaveKit()
    End Sub
    Private Sub TextBoxPatternName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPatternName.DoubleClick
        RaiseEvent TextBoxPatternNameDoubleClick()
    End Sub
    ''' <summary>
    ''' The KeyEventArgs is dropped, so subscribers get no key code and react to every key release.
    ''' </summary>
    Private Sub TextBoxPatternName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxPatternName.KeyUp
        RaiseEvent TextBoxPatternNamekeyUp()
    End Sub
    Private Sub TextBoxSequenceName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSequenceName.DoubleClick
        RaiseEvent TextBoxSequenceNameDoubleClick()
    End Sub
    Private Sub TextBoxSequenceName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxSequenceName.KeyUp
        RaiseEvent TextBoxSequenceNameKeyUp()
    End Sub
    Private Sub TextBoxDrumKitName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxDrumKitName.KeyUp
        RaiseEvent TextBoxKitNameKeyUp()
    End Sub
    Private Sub ButtonBeatsPerMinutePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMinutePlus1.Click
        ' The cast cannot fail as wired, because Handles attaches this method only to a Button;
        ' pointing a non-Button at it would throw InvalidCastException.
        Dim tempButton As Button = CType(sender, Button)
        ' Must be set before RaiseEvent, because subscribers run synchronously and read this field
        ' during the raise; for example, clicking ButtonBeatsPerMinutePlus10 stores that button's
        ' Tag, and the AdjustBPM handler then reads it.
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    Private Sub ButtonBeatsPerMinutePlus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMinutePlus10.Click
        Dim tempButton As Button = CType(sender, Button)
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    Private Sub ButtonBeatsPerMinuteMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMinuteMinus1.Click
        Dim tempButton As Button = CType(sender, Button)
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    Private Sub ButtonBeatsPerMinuteMinus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMinuteMinus10.Click
        Dim tempButton As Button = CType(sender, Button)
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    ''' <summary>
    ''' Beats-per-measure buttons reuse the AdjustBPM event, so a handler must tell them apart by
    ''' Tag value and not by the event.
    ''' </summary>
    Private Sub ButtonBeatsPerMeasurePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMeasurePlus.Click
        Dim tempButton As Button = CType(sender, Button)
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    Private Sub ButtonBeatsPerMeasureMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBeatsPerMeasureMinus.Click
        Dim tempButton As Button = CType(sender, Button)
        Me.BPMButtonTag = tempButton.Tag
        RaiseEvent AdjustBPM()
    End Sub
    Private Sub LabelPatternBPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPatternBPM.Click
        RaiseEvent LabelPatternClick()
    End Sub
    Private Sub LabelSequenceBPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSequenceBPM.Click
        RaiseEvent LabelSequenceClick()
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        RaiseEvent ShutDown()
    End Sub
    ''' <summary>
    ''' Each call removes the last two items currently in the menu, so a second call would strip two
    ''' more entries such as Maximize and Minimize.
    ''' </summary>
    Public Sub DisableCloseButton(ByVal hwnd As IntPtr)
        ' Retrieve the handle of the menu.
        Dim hMenu As IntPtr = GetSystemMenu(hwnd, False)
        ' Get the Count of the menu items
        Dim menuItemCount As Integer = GetMenuItemCount(hMenu)
        ' Remove Close and separator from the System menu.
        RemoveMenu(hMenu, menuItemCount - 1, MF_BYPOSITION Or MF_DISABLED)
        ' The order matters: removing index count-1 first leaves index count-2 valid. With the
        ' standard seven-item menu ending in a separator and Close, the count is 7, so index 6
        ' (Close) goes and then index 5 (the separator). Reversing the calls would make the second
        ' one point past the end.
        RemoveMenu(hMenu, menuItemCount - 2, MF_BYPOSITION Or MF_DISABLED)
        ' Call DrawMenuBar to redraw the menu bar to reflect the changes.
        DrawMenuBar(hwnd)
    End Sub
End Class
