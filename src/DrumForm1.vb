' Holds the main drum form's shared state: a 9-track by 96-hit grid of volumes and hit rectangles,
' the drawing pens and brushes, tempo defaults, data folder paths, per-channel hit and volume
' fields, and edit-mode flags. It also holds the companion form instances. Field initializers run
' in declaration order before the constructor body, so sizes such as ArraySize and HitsPerMeasure
' are already set when the arrays sized from them are created. Win32 system-menu calls remove the
' window's Close item. Dispose releases the designer components container.
Imports Un4seen.Bass
Imports System.IO
Imports System.Text
Imports System.Timers
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DrumForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer container whose contents are released in Dispose; it stays Nothing if the designer
    ''' adds no components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


#Region "Globals"

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive these forms' events; each form is
    ''' built when DrumForm1 is built, not when first shown.
    ''' </summary>
    Private WithEvents f2 As New DrumForm2
    Private WithEvents f3 As New DrumForm3
    Private WithEvents f4 As New DrumForm4
    ''' <summary>
    ''' A second, separate DrumForm4 instance, so its state is independent of f4.
    ''' </summary>
    Private WithEvents f5 As New DrumForm4
 
    'declare version string, 9 track, number of hits per bank (pattern file channel row)
    Dim Version As String = " - Version 1.51" 'bug fix version
    ''' <summary>
    ''' Tracks and m_hits must stay above ArraySize: if they came later they would still be 0 when
    ''' ArraySize is set, giving a bound of -1 and empty volume arrays.
    ''' </summary>
    Dim Tracks As Integer = 9
    Dim m_hits As Integer = 96
    ''' <summary>
    ''' The bound is (9 * 96) - 1 = 863, giving 864 slots: one per hit for each of the 9 tracks.
    ''' </summary>
    Dim ArraySize As Integer = ((Tracks * m_hits) - 1)
    ''' <summary>
    ''' m_volumes and m_volumeBounds are parallel: index i in one matches index i in the other, so
    ''' they must be resized together.
    ''' </summary>
    Dim m_volumes(ArraySize) As Integer
    Dim m_volumeBounds(ArraySize) As Rectangle
    Dim m_selected As Integer
    Dim s_bankWidth As Integer = 242
    ''' <summary>
    ''' Integer division, 96 \ 24 = 4 banks; gapCount below is then 4 - 1 = 3, the gaps between
    ''' banks.
    ''' </summary>
    Dim m_banks As Integer = m_hits \ 24
    Dim m_lines() As Point
    Dim m_strings() As Point
    'Pens and brushes for drawing
    Dim m_borderPen As Pen = New Pen(Color.Black)
    Dim m_selectedBackgroundBrush As SolidBrush = New SolidBrush(Color.White)
    Dim m_selectedForegroundBrush As SolidBrush = New SolidBrush(Color.Red)
    Dim m_volumeBackgroundBrush As SolidBrush = New SolidBrush(Color.Gray)
    Dim m_volumeForegroundBrush As SolidBrush = New SolidBrush(Color.Aqua)
    Dim m_textBrush As SolidBrush = New SolidBrush(Color.Purple)
    Dim m_textFont As Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point)
    Dim gapCount As Int32 = m_banks - 1
    Dim g As Graphics

    'Defaults - stored settings are updated when pattern is loaded or saved
    Dim BeatsPerMeasure As Single = 4
    Dim PatternBeatsPerMeasure As Single = 4
    Dim SequenceBeatsPerMeasure As Single = 4
    Dim BPM As Integer = 120
    Dim PatternBPM As Integer = 120
    Dim SequenceBPM As Integer = 120
    Dim PatternName As String = "Load a Pattern"
    Dim SequenceName As String = "Load a sequence"
    ''' <summary>
    ''' 24 hits per beat times 4 beats gives 96. HitsPerMeasure is a separate literal, so changing
    ''' either one does not update the other.
    ''' </summary>
    Dim HitsPerBeat As Integer = (24)
    Dim HitsPerMeasure As Integer = 96
    Dim Channels As Integer = 9
    ''' <summary>
    ''' A relative path, resolved against the process working directory rather than the executable's
    ''' folder; every directory and default file below is built by appending to it, e.g.
    ''' "..\Data\Kits\".
    ''' </summary>
    Dim FolderPath As String = ("..\Data\")
    Dim InitialKitsDirectory As String = FolderPath + "Kits\"
    Dim InitialPatternDirectory As String = FolderPath + "Patterns\"
    Dim InitialSequenceDirectory As String = FolderPath + "Sequence\"
    Dim InitialSampleDirectory As String = FolderPath + "Samples\"
    Dim KitPath As String = FolderPath + "Kits\Default\"
    Dim DefaultKit As String = FolderPath + "Kits\Default\Default.kit"
    Dim DefaultPattern As String = FolderPath + "Patterns\Pattern1.pat"
 
    'Pattern and Kit file names and arrays
    Dim PatternFileArray(0) As String
    Dim PatternFile As String = ("")
    Dim PatternFile2 As String = ("")
    ''' <summary>
    ''' The bound is Channels (9), so the array has 10 elements, 0 through 9, one more than the
    ''' channel count.
    ''' </summary>
    Dim PatternArray(Channels) As String
    ''' <summary>
    ''' Holds the upper bound (9), not the element count (10); loops that use it as an inclusive
    ''' limit cover every slot.
    ''' </summary>
    Dim PatternArraylength = PatternArray.GetUpperBound(0)   'array index number
    Dim KitFile As String = ("")
    Dim KitName As String = ("")
    Dim KitArray(Channels) As String
    Dim KitArrayLength = KitArray.GetUpperBound(0)
    Dim SamplePathArray(Channels) As String
    Dim SamplePathArrayLength = SamplePathArray.GetUpperBound(0)
 
  'vars for sample open and save
    Dim SampleFile As String = ("")
    Dim SamplePath As String = ("")
    Dim SampleFileName As String = ("")
    Dim SequenceFile As String = ("")
    Dim SequencePath As String = ("")

    'Sequence arrays and variables
    Dim SequenceData As String = ("")
    Dim SequenceDataArray(0) As String
    ''' <summary>
    ''' Each CH hit array has bound 96, so 97 elements, 0 through 96, one more than the hits in a
    ''' measure.
    ''' </summary>
    Dim CH1HitArray(HitsPerMeasure) As Integer
    Dim CH2HitArray(HitsPerMeasure) As Integer
    Dim CH3HitArray(HitsPerMeasure) As Integer
    Dim CH4HitArray(HitsPerMeasure) As Integer
    Dim CH5HitArray(HitsPerMeasure) As Integer
    Dim CH6HitArray(HitsPerMeasure) As Integer
    Dim CH7HitArray(HitsPerMeasure) As Integer
    Dim CH8HitArray(HitsPerMeasure) As Integer
    Dim CH9HitArray(HitsPerMeasure) As Integer
 
    Dim CH1Data As String = ("")
    Dim CH2Data As String = ("")
    Dim CH3Data As String = ("")
    Dim CH4Data As String = ("")
    Dim CH5Data As String = ("")
    Dim CH6Data As String = ("")
    Dim CH7Data As String = ("")
    Dim CH8Data As String = ("")
    Dim CH9Data As String = ("")

    'Volume Arrays use default volume as unless channel volume updated the loaded patterns channel volume will be used
    Dim PlayChannel1 As Integer = 0
    Dim PlayChannel2 As Integer = 0
    Dim PlayChannel3 As Integer = 0
    Dim PlayChannel4 As Integer = 0
    Dim PlayChannel5 As Integer = 0
    Dim PlayChannel6 As Integer = 0
    Dim PlayChannel7 As Integer = 0
    Dim PlayChannel8 As Integer = 0
    Dim PlayChannel9 As Integer = 0
    ''' <summary>
    ''' 1.0 is full volume, the default until a channel volume is changed.
    ''' </summary>
    Dim Ch1MasterVolume As Single = 1.0
    Dim Ch2MasterVolume As Single = 1.0
    Dim Ch3MasterVolume As Single = 1.0
    Dim Ch4MasterVolume As Single = 1.0
    Dim Ch5MasterVolume As Single = 1.0
    Dim Ch6MasterVolume As Single = 1.0
    Dim Ch7MasterVolume As Single = 1.0
    Dim Ch8MasterVolume As Single = 1.0
    Dim Ch9MasterVolume As Single = 1.0

    'vars for file open
    Dim FileName1 As String = ("")
    Dim FileData As String = ("")
    Dim FilePath1 As String = ("")
    Dim FilePath2 As String = ("")

    'Pattern arrays and variables
    'Main pattern array is one dimentional instead of 9 for 9 channels
    Dim MainPatternArray((BeatsPerMeasure * HitsPerBeat) - 1) As String
    Dim MainPatternArrayLength = MainPatternArray.GetUpperBound(0)   'array index number
    Dim MainPatternDataArray() As String
    Dim MainPatternDataString As String = ("")

    ''' <summary>
    ''' Starts with one element, upper bound 0, as recorded in SequencePatternArrayLength.
    ''' </summary>
    Dim SequencePatternArray(0) As String
    Dim SequencePatternArrayLength = SequencePatternArray.GetUpperBound(0)    'array index number
    Dim SequencePatternDataArray() As String
    Dim SequencePatternDataString As String = ("")
    Dim SequenceIndex As Integer = (0)
    Dim ControlStates1() As String
    Dim ControlStates2() As String
    Dim ControlStates3() As String

 
    'DrumPattern edit variables
    Dim Counter As Integer = (0)
    Dim ListboxIndex As Integer = (0)
    Dim SelectedIndex As Integer = (0)
    Dim SelectedIndex2 As Integer = (0)
    Dim ListBoxItem As String = ("")
    Dim ListBoxItem0 As String = ("")
    Dim ListBoxItem1 As String = ("")
    Dim ListBoxItem2 As String = ("")
    Dim HitPattern As String = ("")
    Dim DisplayChannel As Integer = (0)

    'Progress bar slider variables
    Dim Sample1 As Integer = (0)
    Dim Decoder As Integer = (0)
    Dim Length As Integer = (0)
    Dim SampleLength As Long = (0)
    Dim MilliSeconds As Decimal = (0)
    Dim MilliSeconds2 As Decimal = (0)
    Dim PatternMs As Decimal = (0)
    Dim SequenceMs As Decimal = (0)
    ''' <summary>
    ''' Created stopped; elapsed time counts only from its first Start.
    ''' </summary>
    Dim StopWatch1 As New Stopwatch
    Dim StopWatchMs As Decimal = (0)
    Dim MsTotal As Decimal = (0)
    Dim MsPerHit As Decimal = (0)
    Dim MeasureTime As Decimal = (0)
    Dim SystemTicks As Long
    Dim MSTicks As Decimal
    Dim Volume As Integer = (0)
    Dim Volume1 As Single = (0)

    'Sequence variables
    Dim TempArray() As String
    Dim TempArray2() As String
    Dim TempString As String = ("")
    Dim TempString2 As String = ("")
    Dim TempBoolean As Boolean = (False)
    Dim AddSequenceOn As Boolean = (False)
    Dim LoadSequenceOn As Boolean = (False)
    Dim EditSequenceOn As Boolean = (False)

    'Edit of pattern variables
    Dim LoadPatternOn As Boolean = (False)
    Dim EditPatternOn As Boolean = (False)
    Dim LoadKitOn As Boolean = (False)
    Dim ErrorIndicator As Boolean = (False)
    Dim PngImage As String = ("")
    Dim ChannelInteger As Integer = (0)
    Dim ChannelHit As Integer = (0)
    Dim BackGroundColor1 As System.Drawing.Color = (Color.Gainsboro)
    Dim BackGroundColor2 As System.Drawing.Color = (Color.Thistle)
    Dim BackGroundColor3 As System.Drawing.Color = (Color.PaleGreen)

    '#####################################################################

    'These functions disable the close button on the form
    Const MF_BYPOSITION As Int32 = &H400
    Const MF_REMOVE As Int32 = &H1000
    Const MF_DISABLED As Int32 = &H2

    ''' <summary>
    ''' P/Invoke declarations into user32; the IntPtr parameters carry the native window and menu
    ''' handles.
    ''' </summary>
    Private Declare Function RemoveMenu Lib "user32" ( _
           ByVal hMenu As IntPtr, _
           ByVal nPosition As Int32, _
           ByVal wFlags As Int32) As IntPtr

    Private Declare Function GetSystemMenu Lib "user32" ( _
           ByVal hWnd As IntPtr, _
           ByVal bRevert As Boolean) As IntPtr

    Private Declare Function GetMenuItemCount Lib "user32" ( _
           ByVal hMenu As IntPtr) As Integer

    Private Declare Function DrawMenuBar Lib "user32" ( _
           ByVal hwnd As IntPtr) As Boolean

    ''' <summary>
    ''' Removes the last two system-menu items by position, which also disables the title bar's
    ''' Close button. The last item is removed first so that menuItemCount - 2 still points at the
    ''' item before it: with 7 items it removes position 6, then position 5. In the other order,
    ''' after position 5 went, position 6 would no longer exist. hwnd must be a window whose system
    ''' menu already exists.
    ''' </summary>
    Public Sub DisableCloseButton(ByVal hwnd As IntPtr)
        ' Retrieve the handle of the menu.
        Dim hMenu As IntPtr = GetSystemMenu(hwnd, False)
        ' Get the Count of the menu items
        Dim menuItemCount As Integer = GetMenuItemCount(hMenu)
        ' Remove Close and separator from the System menu, the last item first.
        RemoveMenu(hMenu, menuItemCount - 1, MF_BYPOSITION Or MF_DISABLED)
        RemoveMenu(hMenu, menuItemCount - 2, MF_BYPOSITION Or MF_DISABLED)
        ' Call DrawMenuBar to redraw the menu bar to reflect the changes.
        DrawMenuBar(hwnd)
    End Sub

    '##############################################################################

    'User message boxes
    Dim msg1 As String = " has not been saved." + vbCrLf + "You will lose any changes you made." + vbCrLf + "Continue?"
    Dim Title1 As String = ("Changes have not been saved")
    ''' <summary>
    ''' vbDefaultButton2 makes No the default, so pressing Enter does not throw away unsaved
    ''' changes.
    ''' </summary>
    Dim Style1 As MsgBoxStyle = vbYesNo Or vbDefaultButton2   ' Define buttons.
    Dim Response1 As MsgBoxResult   ' Define variable.

#End Region

#Region "Main window initialization"

    ''' <summary>
    ''' InitializeComponent runs after all the field initializers above, so the companion forms and
    ''' arrays already exist when designer code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
