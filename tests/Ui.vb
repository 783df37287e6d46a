Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Un4seen.Bass

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs DrumForm1 as the program starts it, from the tests folder (one level below Data), and
''' reaches its private members and its dialogs as a user would.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Protected Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(Ui).Assembly.CodeBase).LocalPath), "..", "..", "..", ".."))
    Protected ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "drumstik-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Output As New StringWriter()
    Protected Form As DrumForm1
    Protected ReadOnly Messages As New List(Of String)

    Protected Sub New()
        Environment.CurrentDirectory = Path.Combine(Root, "tests")
        Directory.CreateDirectory(Temp)
        Console.SetOut(Output)
    End Sub

    ''' <summary>Creates the main form through My.Application's start and shows it.</summary>
    Protected Sub Start()
        Dim app As Object = Activator.CreateInstance(GetType(DrumForm1).Assembly.GetType("DrumStik.My.MyApplication"), True)
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Form = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Answer(Sub() Form.Show())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Bass.BASS_Free()
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Directory.Delete(Temp, True)
    End Sub

    Protected Function Field(name As String, Optional target As Object = Nothing) As Object
        target = If(target, Form)
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Protected Sub SetField(name As String, value As Object)
        GetType(DrumForm1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, value)
    End Sub

    Protected Function F2 As DrumForm2
        Return Field("_f2")
    End Function

    Protected Function F3 As DrumForm3
        Return Field("_f3")
    End Function

    Protected Function TextMessages As String
        Return Ctl("TextBox1", Field("_f4")).Text
    End Function

    ''' <summary>A control of the form, or of owner, by its name.</summary>
    Protected Function Ctl(name As String, Optional owner As Control = Nothing) As Control
        Return If(owner, Form).Controls(name)
    End Function

    ''' <summary>Runs a private method of DrumForm1 as its handler would, answering its dialogs.</summary>
    Protected Sub Run(name As String, ParamArray files() As String)
        Answer(Sub() GetType(DrumForm1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Form, Nothing), files)
    End Sub

    ''' <summary>
    ''' Runs action while answering each dialog it opens: a message box has its text added to
    ''' Messages and is closed with its first button; a file dialog gets the next of files and its
    ''' Open or Save button.
    ''' </summary>
    Protected Sub Answer(action As Action, ParamArray files() As String)
        Dim nextFile As Integer = 0
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not dialog.Visible Then Continue For
                    If dialog.GetType().Name = "MessageBoxForm" Then
                        Messages.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                        CType(dialog.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button())(0).PerformClick()
                    ElseIf dialog.GetType().Name = "DialogForm" AndAlso nextFile < files.Length Then
                        Dim controls As List(Of Control) = AllControls(dialog)
                        controls.OfType(Of ComboBox)().First(Function(c) c.Name = "" AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = files(nextFile)
                        nextFile += 1
                        controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Save")).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
            Pump(100)
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>Raises an event of a control, as the user's action would, answering its dialogs.</summary>
    Protected Sub Raise(target As Control, name As String, args As EventArgs, ParamArray files() As String)
        Answer(Sub() target.GetType().GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args}), files)
    End Sub

    Protected Sub Click(target As Control, ParamArray files() As String)
        Answer(Sub() CObj(target).PerformClick(), files)
    End Sub

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>Handles the form's events for ms milliseconds, or until done is true.</summary>
    Protected Shared Sub Pump(ms As Integer, Optional done As Func(Of Boolean) = Nothing)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do While clock.ElapsedMilliseconds < ms AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Protected Class Play
        Public Ms As Double
        Public Channel As Integer
        Public Volume As String
    End Class

    ''' <summary>The plays that the sound device wrote to standard output since the last call.</summary>
    Protected Function Plays() As List(Of Play)
        Dim found As List(Of Play) = Regex.Matches(Output.ToString(), "^([\d.]+) ms: channel (\d+), \d+ bytes, volume ([\d.]+)", RegexOptions.Multiline).Cast(Of Match)().
            Select(Function(m) New Play With {.Ms = Double.Parse(m.Groups(1).Value), .Channel = CInt(m.Groups(2).Value), .Volume = m.Groups(3).Value}).ToList()
        Output.GetStringBuilder().Clear()
        Return found
    End Function

End Class
