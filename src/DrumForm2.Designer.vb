<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrumForm2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrumForm2))
        Me.TextBoxPatternName = New System.Windows.Forms.TextBox()
        Me.TextBoxSequenceName = New System.Windows.Forms.TextBox()
        Me.TextBoxDrumKitName = New System.Windows.Forms.TextBox()
        Me.LabelSequenceBPM = New System.Windows.Forms.Label()
        Me.LabelPatternBPM = New System.Windows.Forms.Label()
        Me.LabelBeatsPerMeasure = New System.Windows.Forms.Label()
        Me.LabelBPM = New System.Windows.Forms.Label()
        Me.LabelBPMAndMeasure = New System.Windows.Forms.Label()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMinutePlus10 = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMinuteMinus10 = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMinutePlus1 = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMinuteMinus1 = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMeasureMinus = New System.Windows.Forms.Button()
        Me.ButtonBeatsPerMeasurePlus = New System.Windows.Forms.Button()
        Me.ButtonSaveKit = New System.Windows.Forms.Button()
        Me.ButtonLoadKit = New System.Windows.Forms.Button()
        Me.ButtonLoadSequence = New System.Windows.Forms.Button()
        Me.ButtonSaveSequence = New System.Windows.Forms.Button()
        Me.ButtonSavePattern = New System.Windows.Forms.Button()
        Me.ButtonLoadPattern = New System.Windows.Forms.Button()
        Me.ButtonAddSequence = New System.Windows.Forms.Button()
        Me.ButtonStopSequence = New System.Windows.Forms.Button()
        Me.ButtonPlaySequence = New System.Windows.Forms.Button()
        Me.ButtonStopPattern = New System.Windows.Forms.Button()
        Me.ButtonPlayPattern = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxPatternName
        '
        Me.TextBoxPatternName.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxPatternName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPatternName.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPatternName.Location = New System.Drawing.Point(88, 26)
        Me.TextBoxPatternName.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxPatternName.Name = "TextBoxPatternName"
        Me.TextBoxPatternName.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxPatternName.TabIndex = 417
        Me.TextBoxPatternName.WordWrap = False
        '
        'TextBoxSequenceName
        '
        Me.TextBoxSequenceName.AcceptsReturn = True
        Me.TextBoxSequenceName.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSequenceName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSequenceName.ForeColor = System.Drawing.Color.Black
        Me.TextBoxSequenceName.Location = New System.Drawing.Point(577, 26)
        Me.TextBoxSequenceName.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxSequenceName.Name = "TextBoxSequenceName"
        Me.TextBoxSequenceName.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxSequenceName.TabIndex = 423
        Me.TextBoxSequenceName.WordWrap = False
        '
        'TextBoxDrumKitName
        '
        Me.TextBoxDrumKitName.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxDrumKitName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDrumKitName.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDrumKitName.Location = New System.Drawing.Point(801, 26)
        Me.TextBoxDrumKitName.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxDrumKitName.Name = "TextBoxDrumKitName"
        Me.TextBoxDrumKitName.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxDrumKitName.TabIndex = 427
        Me.TextBoxDrumKitName.WordWrap = False
        '
        'LabelSequenceBPM
        '
        Me.LabelSequenceBPM.AutoSize = True
        Me.LabelSequenceBPM.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelSequenceBPM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSequenceBPM.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSequenceBPM.ForeColor = System.Drawing.Color.Black
        Me.LabelSequenceBPM.Location = New System.Drawing.Point(577, 6)
        Me.LabelSequenceBPM.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelSequenceBPM.MaximumSize = New System.Drawing.Size(206, 14)
        Me.LabelSequenceBPM.MinimumSize = New System.Drawing.Size(206, 14)
        Me.LabelSequenceBPM.Name = "LabelSequenceBPM"
        Me.LabelSequenceBPM.Size = New System.Drawing.Size(206, 14)
        Me.LabelSequenceBPM.TabIndex = 428
        Me.LabelSequenceBPM.Tag = ""
        Me.LabelSequenceBPM.Text = " Sequence BPM info - click me"
        '
        'LabelPatternBPM
        '
        Me.LabelPatternBPM.AutoSize = True
        Me.LabelPatternBPM.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelPatternBPM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPatternBPM.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPatternBPM.ForeColor = System.Drawing.Color.Black
        Me.LabelPatternBPM.Location = New System.Drawing.Point(88, 6)
        Me.LabelPatternBPM.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelPatternBPM.MaximumSize = New System.Drawing.Size(206, 14)
        Me.LabelPatternBPM.MinimumSize = New System.Drawing.Size(206, 14)
        Me.LabelPatternBPM.Name = "LabelPatternBPM"
        Me.LabelPatternBPM.Size = New System.Drawing.Size(206, 14)
        Me.LabelPatternBPM.TabIndex = 429
        Me.LabelPatternBPM.Tag = ""
        Me.LabelPatternBPM.Text = " Pattern BPM info - click me"
        '
        'LabelBeatsPerMeasure
        '
        Me.LabelBeatsPerMeasure.AutoSize = True
        Me.LabelBeatsPerMeasure.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelBeatsPerMeasure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBeatsPerMeasure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBeatsPerMeasure.ForeColor = System.Drawing.Color.Black
        Me.LabelBeatsPerMeasure.Location = New System.Drawing.Point(377, 50)
        Me.LabelBeatsPerMeasure.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelBeatsPerMeasure.MaximumSize = New System.Drawing.Size(13, 16)
        Me.LabelBeatsPerMeasure.MinimumSize = New System.Drawing.Size(13, 16)
        Me.LabelBeatsPerMeasure.Name = "LabelBeatsPerMeasure"
        Me.LabelBeatsPerMeasure.Size = New System.Drawing.Size(13, 16)
        Me.LabelBeatsPerMeasure.TabIndex = 439
        Me.LabelBeatsPerMeasure.Tag = ""
        Me.LabelBeatsPerMeasure.Text = "*"
        '
        'LabelBPM
        '
        Me.LabelBPM.AutoSize = True
        Me.LabelBPM.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelBPM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBPM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBPM.ForeColor = System.Drawing.Color.Black
        Me.LabelBPM.Location = New System.Drawing.Point(366, 26)
        Me.LabelBPM.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelBPM.MaximumSize = New System.Drawing.Size(35, 16)
        Me.LabelBPM.MinimumSize = New System.Drawing.Size(35, 16)
        Me.LabelBPM.Name = "LabelBPM"
        Me.LabelBPM.Size = New System.Drawing.Size(35, 16)
        Me.LabelBPM.TabIndex = 438
        Me.LabelBPM.Tag = ""
        Me.LabelBPM.Text = "BPM"
        '
        'LabelBPMAndMeasure
        '
        Me.LabelBPMAndMeasure.AutoSize = True
        Me.LabelBPMAndMeasure.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelBPMAndMeasure.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBPMAndMeasure.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBPMAndMeasure.ForeColor = System.Drawing.Color.Black
        Me.LabelBPMAndMeasure.Location = New System.Drawing.Point(306, 6)
        Me.LabelBPMAndMeasure.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelBPMAndMeasure.Name = "LabelBPMAndMeasure"
        Me.LabelBPMAndMeasure.Size = New System.Drawing.Size(154, 15)
        Me.LabelBPMAndMeasure.TabIndex = 440
        Me.LabelBPMAndMeasure.Text = "Beats Per Minute and Measure"
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonClose.Image = My.Resources.Resources.ExitApp
        Me.ButtonClose.Location = New System.Drawing.Point(976, 2)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(31, 20)
        Me.ButtonClose.TabIndex = 441
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMinutePlus10
        '
        Me.ButtonBeatsPerMinutePlus10.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMinutePlus10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMinutePlus10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMinutePlus10.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMinutePlus10.Image = My.Resources.Resources.PlusPlus
        Me.ButtonBeatsPerMinutePlus10.Location = New System.Drawing.Point(433, 26)
        Me.ButtonBeatsPerMinutePlus10.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMinutePlus10.Name = "ButtonBeatsPerMinutePlus10"
        Me.ButtonBeatsPerMinutePlus10.Size = New System.Drawing.Size(25, 20)
        Me.ButtonBeatsPerMinutePlus10.TabIndex = 437
        Me.ButtonBeatsPerMinutePlus10.Tag = "4"
        Me.ButtonBeatsPerMinutePlus10.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMinuteMinus10
        '
        Me.ButtonBeatsPerMinuteMinus10.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMinuteMinus10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMinuteMinus10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMinuteMinus10.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMinuteMinus10.Image = My.Resources.Resources.MinusMinus
        Me.ButtonBeatsPerMinuteMinus10.Location = New System.Drawing.Point(309, 26)
        Me.ButtonBeatsPerMinuteMinus10.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMinuteMinus10.Name = "ButtonBeatsPerMinuteMinus10"
        Me.ButtonBeatsPerMinuteMinus10.Size = New System.Drawing.Size(25, 20)
        Me.ButtonBeatsPerMinuteMinus10.TabIndex = 436
        Me.ButtonBeatsPerMinuteMinus10.Tag = "1"
        Me.ButtonBeatsPerMinuteMinus10.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMinutePlus1
        '
        Me.ButtonBeatsPerMinutePlus1.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMinutePlus1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMinutePlus1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMinutePlus1.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMinutePlus1.Image = My.Resources.Resources.Plus
        Me.ButtonBeatsPerMinutePlus1.Location = New System.Drawing.Point(407, 26)
        Me.ButtonBeatsPerMinutePlus1.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMinutePlus1.MaximumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinutePlus1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinutePlus1.Name = "ButtonBeatsPerMinutePlus1"
        Me.ButtonBeatsPerMinutePlus1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinutePlus1.TabIndex = 433
        Me.ButtonBeatsPerMinutePlus1.Tag = "3"
        Me.ButtonBeatsPerMinutePlus1.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMinuteMinus1
        '
        Me.ButtonBeatsPerMinuteMinus1.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMinuteMinus1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMinuteMinus1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMinuteMinus1.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMinuteMinus1.Image = My.Resources.Resources.Minus
        Me.ButtonBeatsPerMinuteMinus1.Location = New System.Drawing.Point(340, 26)
        Me.ButtonBeatsPerMinuteMinus1.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMinuteMinus1.MaximumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinuteMinus1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinuteMinus1.Name = "ButtonBeatsPerMinuteMinus1"
        Me.ButtonBeatsPerMinuteMinus1.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMinuteMinus1.TabIndex = 432
        Me.ButtonBeatsPerMinuteMinus1.Tag = "2"
        Me.ButtonBeatsPerMinuteMinus1.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMeasureMinus
        '
        Me.ButtonBeatsPerMeasureMinus.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMeasureMinus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMeasureMinus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMeasureMinus.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMeasureMinus.Image = My.Resources.Resources.Minus
        Me.ButtonBeatsPerMeasureMinus.Location = New System.Drawing.Point(340, 50)
        Me.ButtonBeatsPerMeasureMinus.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMeasureMinus.MaximumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasureMinus.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasureMinus.Name = "ButtonBeatsPerMeasureMinus"
        Me.ButtonBeatsPerMeasureMinus.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasureMinus.TabIndex = 431
        Me.ButtonBeatsPerMeasureMinus.Tag = "5"
        Me.ButtonBeatsPerMeasureMinus.UseVisualStyleBackColor = False
        '
        'ButtonBeatsPerMeasurePlus
        '
        Me.ButtonBeatsPerMeasurePlus.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonBeatsPerMeasurePlus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBeatsPerMeasurePlus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeatsPerMeasurePlus.ForeColor = System.Drawing.Color.Black
        Me.ButtonBeatsPerMeasurePlus.Image = My.Resources.Resources.Plus
        Me.ButtonBeatsPerMeasurePlus.Location = New System.Drawing.Point(407, 50)
        Me.ButtonBeatsPerMeasurePlus.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBeatsPerMeasurePlus.MaximumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasurePlus.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasurePlus.Name = "ButtonBeatsPerMeasurePlus"
        Me.ButtonBeatsPerMeasurePlus.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBeatsPerMeasurePlus.TabIndex = 430
        Me.ButtonBeatsPerMeasurePlus.Tag = "6"
        Me.ButtonBeatsPerMeasurePlus.UseVisualStyleBackColor = False
        '
        'ButtonSaveKit
        '
        Me.ButtonSaveKit.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonSaveKit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSaveKit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveKit.ForeColor = System.Drawing.Color.Black
        Me.ButtonSaveKit.Image = My.Resources.Resources.SaveDrumKit
        Me.ButtonSaveKit.Location = New System.Drawing.Point(907, 50)
        Me.ButtonSaveKit.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSaveKit.Name = "ButtonSaveKit"
        Me.ButtonSaveKit.Size = New System.Drawing.Size(100, 20)
        Me.ButtonSaveKit.TabIndex = 426
        Me.ButtonSaveKit.UseVisualStyleBackColor = False
        '
        'ButtonLoadKit
        '
        Me.ButtonLoadKit.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonLoadKit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLoadKit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadKit.ForeColor = System.Drawing.Color.Black
        Me.ButtonLoadKit.Image = My.Resources.Resources.LoadDrumKit
        Me.ButtonLoadKit.Location = New System.Drawing.Point(801, 50)
        Me.ButtonLoadKit.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonLoadKit.Name = "ButtonLoadKit"
        Me.ButtonLoadKit.Size = New System.Drawing.Size(100, 20)
        Me.ButtonLoadKit.TabIndex = 425
        Me.ButtonLoadKit.UseVisualStyleBackColor = False
        '
        'ButtonLoadSequence
        '
        Me.ButtonLoadSequence.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonLoadSequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLoadSequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadSequence.ForeColor = System.Drawing.Color.Black
        Me.ButtonLoadSequence.Image = My.Resources.Resources.LoadSequence
        Me.ButtonLoadSequence.Location = New System.Drawing.Point(577, 50)
        Me.ButtonLoadSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonLoadSequence.Name = "ButtonLoadSequence"
        Me.ButtonLoadSequence.Size = New System.Drawing.Size(100, 20)
        Me.ButtonLoadSequence.TabIndex = 424
        Me.ButtonLoadSequence.UseVisualStyleBackColor = False
        '
        'ButtonSaveSequence
        '
        Me.ButtonSaveSequence.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonSaveSequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSaveSequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveSequence.ForeColor = System.Drawing.Color.Black
        Me.ButtonSaveSequence.Image = My.Resources.Resources.SaveSequence
        Me.ButtonSaveSequence.Location = New System.Drawing.Point(683, 50)
        Me.ButtonSaveSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSaveSequence.Name = "ButtonSaveSequence"
        Me.ButtonSaveSequence.Size = New System.Drawing.Size(100, 20)
        Me.ButtonSaveSequence.TabIndex = 422
        Me.ButtonSaveSequence.UseVisualStyleBackColor = False
        '
        'ButtonSavePattern
        '
        Me.ButtonSavePattern.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonSavePattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSavePattern.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSavePattern.ForeColor = System.Drawing.Color.Black
        Me.ButtonSavePattern.Image = My.Resources.Resources.SavePattern
        Me.ButtonSavePattern.Location = New System.Drawing.Point(194, 50)
        Me.ButtonSavePattern.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSavePattern.Name = "ButtonSavePattern"
        Me.ButtonSavePattern.Size = New System.Drawing.Size(100, 20)
        Me.ButtonSavePattern.TabIndex = 416
        Me.ButtonSavePattern.UseVisualStyleBackColor = False
        '
        'ButtonLoadPattern
        '
        Me.ButtonLoadPattern.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonLoadPattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLoadPattern.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLoadPattern.ForeColor = System.Drawing.Color.Black
        Me.ButtonLoadPattern.Image = My.Resources.Resources.LoadPattern
        Me.ButtonLoadPattern.Location = New System.Drawing.Point(88, 50)
        Me.ButtonLoadPattern.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonLoadPattern.Name = "ButtonLoadPattern"
        Me.ButtonLoadPattern.Size = New System.Drawing.Size(100, 20)
        Me.ButtonLoadPattern.TabIndex = 415
        Me.ButtonLoadPattern.UseVisualStyleBackColor = False
        '
        'ButtonAddSequence
        '
        Me.ButtonAddSequence.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonAddSequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddSequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAddSequence.ForeColor = System.Drawing.Color.Black
        Me.ButtonAddSequence.Image = My.Resources.Resources.AddToSequence
        Me.ButtonAddSequence.Location = New System.Drawing.Point(473, 2)
        Me.ButtonAddSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonAddSequence.Name = "ButtonAddSequence"
        Me.ButtonAddSequence.Size = New System.Drawing.Size(100, 20)
        Me.ButtonAddSequence.TabIndex = 414
        Me.ButtonAddSequence.UseVisualStyleBackColor = False
        '
        'ButtonStopSequence
        '
        Me.ButtonStopSequence.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonStopSequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonStopSequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStopSequence.ForeColor = System.Drawing.Color.Black
        Me.ButtonStopSequence.Image = My.Resources.Resources.StopSequence
        Me.ButtonStopSequence.Location = New System.Drawing.Point(473, 50)
        Me.ButtonStopSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonStopSequence.Name = "ButtonStopSequence"
        Me.ButtonStopSequence.Size = New System.Drawing.Size(100, 20)
        Me.ButtonStopSequence.TabIndex = 413
        Me.ButtonStopSequence.UseVisualStyleBackColor = False
        '
        'ButtonPlaySequence
        '
        Me.ButtonPlaySequence.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPlaySequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPlaySequence.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlaySequence.ForeColor = System.Drawing.Color.Black
        Me.ButtonPlaySequence.Image = My.Resources.Resources.PlaySequence
        Me.ButtonPlaySequence.Location = New System.Drawing.Point(473, 26)
        Me.ButtonPlaySequence.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonPlaySequence.Name = "ButtonPlaySequence"
        Me.ButtonPlaySequence.Size = New System.Drawing.Size(100, 20)
        Me.ButtonPlaySequence.TabIndex = 412
        Me.ButtonPlaySequence.UseVisualStyleBackColor = False
        '
        'ButtonStopPattern
        '
        Me.ButtonStopPattern.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonStopPattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonStopPattern.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStopPattern.ForeColor = System.Drawing.Color.Black
        Me.ButtonStopPattern.Image = My.Resources.Resources.StopPattern
        Me.ButtonStopPattern.Location = New System.Drawing.Point(2, 50)
        Me.ButtonStopPattern.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonStopPattern.Name = "ButtonStopPattern"
        Me.ButtonStopPattern.Size = New System.Drawing.Size(80, 20)
        Me.ButtonStopPattern.TabIndex = 33
        Me.ButtonStopPattern.UseVisualStyleBackColor = False
        '
        'ButtonPlayPattern
        '
        Me.ButtonPlayPattern.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPlayPattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPlayPattern.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlayPattern.ForeColor = System.Drawing.Color.Black
        Me.ButtonPlayPattern.Image = My.Resources.Resources.PlayPattern
        Me.ButtonPlayPattern.Location = New System.Drawing.Point(2, 26)
        Me.ButtonPlayPattern.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonPlayPattern.Name = "ButtonPlayPattern"
        Me.ButtonPlayPattern.Size = New System.Drawing.Size(80, 20)
        Me.ButtonPlayPattern.TabIndex = 32
        Me.ButtonPlayPattern.UseVisualStyleBackColor = False
        '
        'DrumForm2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1013, 77)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelBPMAndMeasure)
        Me.Controls.Add(Me.LabelBeatsPerMeasure)
        Me.Controls.Add(Me.LabelBPM)
        Me.Controls.Add(Me.ButtonBeatsPerMinutePlus10)
        Me.Controls.Add(Me.ButtonBeatsPerMinuteMinus10)
        Me.Controls.Add(Me.ButtonBeatsPerMinutePlus1)
        Me.Controls.Add(Me.ButtonBeatsPerMinuteMinus1)
        Me.Controls.Add(Me.ButtonBeatsPerMeasureMinus)
        Me.Controls.Add(Me.ButtonBeatsPerMeasurePlus)
        Me.Controls.Add(Me.LabelPatternBPM)
        Me.Controls.Add(Me.LabelSequenceBPM)
        Me.Controls.Add(Me.TextBoxDrumKitName)
        Me.Controls.Add(Me.ButtonSaveKit)
        Me.Controls.Add(Me.ButtonLoadKit)
        Me.Controls.Add(Me.ButtonLoadSequence)
        Me.Controls.Add(Me.TextBoxSequenceName)
        Me.Controls.Add(Me.ButtonSaveSequence)
        Me.Controls.Add(Me.TextBoxPatternName)
        Me.Controls.Add(Me.ButtonSavePattern)
        Me.Controls.Add(Me.ButtonLoadPattern)
        Me.Controls.Add(Me.ButtonAddSequence)
        Me.Controls.Add(Me.ButtonStopSequence)
        Me.Controls.Add(Me.ButtonPlaySequence)
        Me.Controls.Add(Me.ButtonStopPattern)
        Me.Controls.Add(Me.ButtonPlayPattern)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DrumForm2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPlayPattern As System.Windows.Forms.Button
    Friend WithEvents ButtonStopPattern As System.Windows.Forms.Button
    Friend WithEvents ButtonAddSequence As System.Windows.Forms.Button
    Friend WithEvents TextBoxPatternName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSavePattern As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadPattern As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadSequence As System.Windows.Forms.Button
    Friend WithEvents TextBoxSequenceName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSaveSequence As System.Windows.Forms.Button
    Friend WithEvents TextBoxDrumKitName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSaveKit As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadKit As System.Windows.Forms.Button
    Friend WithEvents LabelSequenceBPM As System.Windows.Forms.Label
    Friend WithEvents LabelPatternBPM As System.Windows.Forms.Label
    Friend WithEvents ButtonStopSequence As System.Windows.Forms.Button
    Friend WithEvents LabelBeatsPerMeasure As System.Windows.Forms.Label
    Friend WithEvents LabelBPM As System.Windows.Forms.Label
    Friend WithEvents ButtonBeatsPerMinutePlus10 As System.Windows.Forms.Button
    Friend WithEvents ButtonBeatsPerMinuteMinus10 As System.Windows.Forms.Button
    Friend WithEvents ButtonBeatsPerMinutePlus1 As System.Windows.Forms.Button
    Friend WithEvents ButtonBeatsPerMinuteMinus1 As System.Windows.Forms.Button
    Friend WithEvents ButtonBeatsPerMeasureMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonBeatsPerMeasurePlus As System.Windows.Forms.Button
    Friend WithEvents LabelBPMAndMeasure As System.Windows.Forms.Label
    Friend WithEvents ButtonPlaySequence As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
