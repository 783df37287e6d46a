Partial Public Class DrumForm1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrumForm1))
        Me.LabelCh1Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample1Name = New System.Windows.Forms.TextBox()
        Me.tbCH1Volume = New System.Windows.Forms.TrackBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tbCH2Volume = New System.Windows.Forms.TrackBar()
        Me.LabelCh2Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample2Name = New System.Windows.Forms.TextBox()
        Me.RadioButtonCH1 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCH2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCH3 = New System.Windows.Forms.RadioButton()
        Me.LabelCh3Volume = New System.Windows.Forms.Label()
        Me.tbCH3Volume = New System.Windows.Forms.TrackBar()
        Me.TextBoxSample3Name = New System.Windows.Forms.TextBox()
        Me.BackGroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ProgressBarPlay = New System.Windows.Forms.ProgressBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.tbCH4Volume = New System.Windows.Forms.TrackBar()
        Me.TextBoxSample4Name = New System.Windows.Forms.TextBox()
        Me.LabelCh4Volume = New System.Windows.Forms.Label()
        Me.RadioButtonCH4 = New System.Windows.Forms.RadioButton()
        Me.BackGroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.ButtonTextMessages = New System.Windows.Forms.Button()
        Me.RadioButtonCH5 = New System.Windows.Forms.RadioButton()
        Me.LabelCh5Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample5Name = New System.Windows.Forms.TextBox()
        Me.tbCH5Volume = New System.Windows.Forms.TrackBar()
        Me.RadioButtonCH6 = New System.Windows.Forms.RadioButton()
        Me.LabelCh6Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample6Name = New System.Windows.Forms.TextBox()
        Me.tbCH6Volume = New System.Windows.Forms.TrackBar()
        Me.RadioButtonCH7 = New System.Windows.Forms.RadioButton()
        Me.LabelCh7Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample7Name = New System.Windows.Forms.TextBox()
        Me.tbCH7Volume = New System.Windows.Forms.TrackBar()
        Me.RadioButtonCH8 = New System.Windows.Forms.RadioButton()
        Me.LabelCh8Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample8Name = New System.Windows.Forms.TextBox()
        Me.tbCH8Volume = New System.Windows.Forms.TrackBar()
        Me.RadioButtonCH9 = New System.Windows.Forms.RadioButton()
        Me.LabelCh9Volume = New System.Windows.Forms.Label()
        Me.TextBoxSample9Name = New System.Windows.Forms.TextBox()
        Me.tbCH9Volume = New System.Windows.Forms.TrackBar()
        CType(Me.tbCH1Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH2Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH3Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH4Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH5Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH6Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH7Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH8Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCH9Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelCh1Volume
        '
        Me.LabelCh1Volume.AutoSize = True
        Me.LabelCh1Volume.Location = New System.Drawing.Point(1004, 26)
        Me.LabelCh1Volume.Name = "LabelCh1Volume"
        Me.LabelCh1Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh1Volume.TabIndex = 33
        Me.LabelCh1Volume.Text = "Volume: 100%"
        Me.LabelCh1Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample1Name
        '
        Me.TextBoxSample1Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample1Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample1Name.Location = New System.Drawing.Point(1001, 43)
        Me.TextBoxSample1Name.Name = "TextBoxSample1Name"
        Me.TextBoxSample1Name.ReadOnly = True
        Me.TextBoxSample1Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample1Name.TabIndex = 29
        Me.TextBoxSample1Name.Tag = "1"
        Me.TextBoxSample1Name.Text = "Channel 1"
        '
        'tbCH1Volume
        '
        Me.tbCH1Volume.AutoSize = False
        Me.tbCH1Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH1Volume.Location = New System.Drawing.Point(980, 22)
        Me.tbCH1Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH1Volume.Maximum = 100
        Me.tbCH1Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH1Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH1Volume.Name = "tbCH1Volume"
        Me.tbCH1Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH1Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH1Volume.TabIndex = 34
        Me.tbCH1Volume.Tag = "1"
        Me.tbCH1Volume.TickFrequency = 5
        Me.tbCH1Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH1Volume.Value = 100
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'tbCH2Volume
        '
        Me.tbCH2Volume.AutoSize = False
        Me.tbCH2Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH2Volume.Location = New System.Drawing.Point(980, 79)
        Me.tbCH2Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH2Volume.Maximum = 100
        Me.tbCH2Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH2Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH2Volume.Name = "tbCH2Volume"
        Me.tbCH2Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH2Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH2Volume.TabIndex = 35
        Me.tbCH2Volume.Tag = "2"
        Me.tbCH2Volume.TickFrequency = 5
        Me.tbCH2Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH2Volume.Value = 100
        '
        'LabelCh2Volume
        '
        Me.LabelCh2Volume.AutoSize = True
        Me.LabelCh2Volume.Location = New System.Drawing.Point(1004, 83)
        Me.LabelCh2Volume.Name = "LabelCh2Volume"
        Me.LabelCh2Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh2Volume.TabIndex = 38
        Me.LabelCh2Volume.Text = "Volume: 100%"
        Me.LabelCh2Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample2Name
        '
        Me.TextBoxSample2Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample2Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample2Name.Location = New System.Drawing.Point(1001, 101)
        Me.TextBoxSample2Name.Name = "TextBoxSample2Name"
        Me.TextBoxSample2Name.ReadOnly = True
        Me.TextBoxSample2Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample2Name.TabIndex = 39
        Me.TextBoxSample2Name.Tag = "2"
        Me.TextBoxSample2Name.Text = "Channel 2"
        '
        'RadioButtonCH1
        '
        Me.RadioButtonCH1.AutoSize = True
        Me.RadioButtonCH1.Location = New System.Drawing.Point(1107, 27)
        Me.RadioButtonCH1.Name = "RadioButtonCH1"
        Me.RadioButtonCH1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH1.TabIndex = 48
        Me.RadioButtonCH1.Tag = "1"
        Me.RadioButtonCH1.UseVisualStyleBackColor = True
        '
        'RadioButtonCH2
        '
        Me.RadioButtonCH2.AutoSize = True
        Me.RadioButtonCH2.Location = New System.Drawing.Point(1107, 86)
        Me.RadioButtonCH2.Name = "RadioButtonCH2"
        Me.RadioButtonCH2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH2.TabIndex = 49
        Me.RadioButtonCH2.Tag = "2"
        Me.RadioButtonCH2.UseVisualStyleBackColor = True
        '
        'RadioButtonCH3
        '
        Me.RadioButtonCH3.AutoSize = True
        Me.RadioButtonCH3.Location = New System.Drawing.Point(1107, 143)
        Me.RadioButtonCH3.Name = "RadioButtonCH3"
        Me.RadioButtonCH3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH3.TabIndex = 160
        Me.RadioButtonCH3.Tag = "3"
        Me.RadioButtonCH3.UseVisualStyleBackColor = True
        '
        'LabelCh3Volume
        '
        Me.LabelCh3Volume.AutoSize = True
        Me.LabelCh3Volume.Location = New System.Drawing.Point(1004, 140)
        Me.LabelCh3Volume.Name = "LabelCh3Volume"
        Me.LabelCh3Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh3Volume.TabIndex = 155
        Me.LabelCh3Volume.Text = "Volume: 100%"
        Me.LabelCh3Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbCH3Volume
        '
        Me.tbCH3Volume.AutoSize = False
        Me.tbCH3Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH3Volume.Location = New System.Drawing.Point(980, 136)
        Me.tbCH3Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH3Volume.Maximum = 100
        Me.tbCH3Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH3Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH3Volume.Name = "tbCH3Volume"
        Me.tbCH3Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH3Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH3Volume.TabIndex = 156
        Me.tbCH3Volume.Tag = "3"
        Me.tbCH3Volume.TickFrequency = 5
        Me.tbCH3Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH3Volume.Value = 100
        '
        'TextBoxSample3Name
        '
        Me.TextBoxSample3Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample3Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample3Name.Location = New System.Drawing.Point(1001, 157)
        Me.TextBoxSample3Name.Name = "TextBoxSample3Name"
        Me.TextBoxSample3Name.ReadOnly = True
        Me.TextBoxSample3Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample3Name.TabIndex = 154
        Me.TextBoxSample3Name.Tag = "3"
        Me.TextBoxSample3Name.Text = "Channel 3"
        '
        'BackGroundWorker1
        '
        Me.BackGroundWorker1.WorkerReportsProgress = True
        Me.BackGroundWorker1.WorkerSupportsCancellation = True
        '
        'ProgressBarPlay
        '
        Me.ProgressBarPlay.BackColor = System.Drawing.Color.DarkGray
        Me.ProgressBarPlay.Location = New System.Drawing.Point(3, 539)
        Me.ProgressBarPlay.Maximum = 95
        Me.ProgressBarPlay.Name = "ProgressBarPlay"
        Me.ProgressBarPlay.Size = New System.Drawing.Size(968, 10)
        Me.ProgressBarPlay.Step = 1
        Me.ProgressBarPlay.TabIndex = 393
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'tbCH4Volume
        '
        Me.tbCH4Volume.AutoSize = False
        Me.tbCH4Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH4Volume.Location = New System.Drawing.Point(980, 193)
        Me.tbCH4Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH4Volume.Maximum = 100
        Me.tbCH4Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH4Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH4Volume.Name = "tbCH4Volume"
        Me.tbCH4Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH4Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH4Volume.TabIndex = 401
        Me.tbCH4Volume.Tag = "4"
        Me.tbCH4Volume.TickFrequency = 5
        Me.tbCH4Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH4Volume.Value = 100
        '
        'TextBoxSample4Name
        '
        Me.TextBoxSample4Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample4Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample4Name.Location = New System.Drawing.Point(1001, 214)
        Me.TextBoxSample4Name.Name = "TextBoxSample4Name"
        Me.TextBoxSample4Name.ReadOnly = True
        Me.TextBoxSample4Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample4Name.TabIndex = 402
        Me.TextBoxSample4Name.Tag = "4"
        Me.TextBoxSample4Name.Text = "Channel 4"
        '
        'LabelCh4Volume
        '
        Me.LabelCh4Volume.AutoSize = True
        Me.LabelCh4Volume.Location = New System.Drawing.Point(1004, 197)
        Me.LabelCh4Volume.Name = "LabelCh4Volume"
        Me.LabelCh4Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh4Volume.TabIndex = 403
        Me.LabelCh4Volume.Text = "Volume: 100%"
        Me.LabelCh4Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadioButtonCH4
        '
        Me.RadioButtonCH4.AutoSize = True
        Me.RadioButtonCH4.Location = New System.Drawing.Point(1107, 200)
        Me.RadioButtonCH4.Name = "RadioButtonCH4"
        Me.RadioButtonCH4.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH4.TabIndex = 404
        Me.RadioButtonCH4.Tag = "4"
        Me.RadioButtonCH4.UseVisualStyleBackColor = True
        '
        'BackGroundWorker2
        '
        Me.BackGroundWorker2.WorkerReportsProgress = True
        Me.BackGroundWorker2.WorkerSupportsCancellation = True
        '
        'ButtonTextMessages
        '
        Me.ButtonTextMessages.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.ButtonTextMessages.Location = New System.Drawing.Point(1001, 539)
        Me.ButtonTextMessages.Name = "ButtonTextMessages"
        Me.ButtonTextMessages.Size = New System.Drawing.Size(122, 20)
        Me.ButtonTextMessages.TabIndex = 405
        Me.ButtonTextMessages.Text = "Show Text messages"
        Me.ButtonTextMessages.UseVisualStyleBackColor = True
        '
        'RadioButtonCH5
        '
        Me.RadioButtonCH5.AutoSize = True
        Me.RadioButtonCH5.Location = New System.Drawing.Point(1107, 257)
        Me.RadioButtonCH5.Name = "RadioButtonCH5"
        Me.RadioButtonCH5.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH5.TabIndex = 409
        Me.RadioButtonCH5.Tag = "5"
        Me.RadioButtonCH5.UseVisualStyleBackColor = True
        '
        'LabelCh5Volume
        '
        Me.LabelCh5Volume.AutoSize = True
        Me.LabelCh5Volume.Location = New System.Drawing.Point(1004, 254)
        Me.LabelCh5Volume.Name = "LabelCh5Volume"
        Me.LabelCh5Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh5Volume.TabIndex = 408
        Me.LabelCh5Volume.Text = "Volume: 100%"
        Me.LabelCh5Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample5Name
        '
        Me.TextBoxSample5Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample5Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample5Name.Location = New System.Drawing.Point(1001, 271)
        Me.TextBoxSample5Name.Name = "TextBoxSample5Name"
        Me.TextBoxSample5Name.ReadOnly = True
        Me.TextBoxSample5Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample5Name.TabIndex = 407
        Me.TextBoxSample5Name.Tag = "5"
        Me.TextBoxSample5Name.Text = "Channel 5"
        '
        'tbCH5Volume
        '
        Me.tbCH5Volume.AutoSize = False
        Me.tbCH5Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH5Volume.Location = New System.Drawing.Point(980, 250)
        Me.tbCH5Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH5Volume.Maximum = 100
        Me.tbCH5Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH5Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH5Volume.Name = "tbCH5Volume"
        Me.tbCH5Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH5Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH5Volume.TabIndex = 406
        Me.tbCH5Volume.Tag = "5"
        Me.tbCH5Volume.TickFrequency = 5
        Me.tbCH5Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH5Volume.Value = 100
        '
        'RadioButtonCH6
        '
        Me.RadioButtonCH6.AutoSize = True
        Me.RadioButtonCH6.Location = New System.Drawing.Point(1107, 314)
        Me.RadioButtonCH6.Name = "RadioButtonCH6"
        Me.RadioButtonCH6.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH6.TabIndex = 413
        Me.RadioButtonCH6.Tag = "6"
        Me.RadioButtonCH6.UseVisualStyleBackColor = True
        '
        'LabelCh6Volume
        '
        Me.LabelCh6Volume.AutoSize = True
        Me.LabelCh6Volume.Location = New System.Drawing.Point(1004, 311)
        Me.LabelCh6Volume.Name = "LabelCh6Volume"
        Me.LabelCh6Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh6Volume.TabIndex = 412
        Me.LabelCh6Volume.Text = "Volume: 100%"
        Me.LabelCh6Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample6Name
        '
        Me.TextBoxSample6Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample6Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample6Name.Location = New System.Drawing.Point(1001, 328)
        Me.TextBoxSample6Name.Name = "TextBoxSample6Name"
        Me.TextBoxSample6Name.ReadOnly = True
        Me.TextBoxSample6Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample6Name.TabIndex = 411
        Me.TextBoxSample6Name.Tag = "6"
        Me.TextBoxSample6Name.Text = "Channel 6"
        '
        'tbCH6Volume
        '
        Me.tbCH6Volume.AutoSize = False
        Me.tbCH6Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH6Volume.Location = New System.Drawing.Point(980, 307)
        Me.tbCH6Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH6Volume.Maximum = 100
        Me.tbCH6Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH6Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH6Volume.Name = "tbCH6Volume"
        Me.tbCH6Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH6Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH6Volume.TabIndex = 410
        Me.tbCH6Volume.Tag = "6"
        Me.tbCH6Volume.TickFrequency = 5
        Me.tbCH6Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH6Volume.Value = 100
        '
        'RadioButtonCH7
        '
        Me.RadioButtonCH7.AutoSize = True
        Me.RadioButtonCH7.Location = New System.Drawing.Point(1107, 371)
        Me.RadioButtonCH7.Name = "RadioButtonCH7"
        Me.RadioButtonCH7.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH7.TabIndex = 417
        Me.RadioButtonCH7.Tag = "7"
        Me.RadioButtonCH7.UseVisualStyleBackColor = True
        '
        'LabelCh7Volume
        '
        Me.LabelCh7Volume.AutoSize = True
        Me.LabelCh7Volume.Location = New System.Drawing.Point(1004, 368)
        Me.LabelCh7Volume.Name = "LabelCh7Volume"
        Me.LabelCh7Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh7Volume.TabIndex = 416
        Me.LabelCh7Volume.Text = "Volume: 100%"
        Me.LabelCh7Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample7Name
        '
        Me.TextBoxSample7Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample7Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample7Name.Location = New System.Drawing.Point(1001, 385)
        Me.TextBoxSample7Name.Name = "TextBoxSample7Name"
        Me.TextBoxSample7Name.ReadOnly = True
        Me.TextBoxSample7Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample7Name.TabIndex = 415
        Me.TextBoxSample7Name.Tag = "7"
        Me.TextBoxSample7Name.Text = "Channel 7"
        '
        'tbCH7Volume
        '
        Me.tbCH7Volume.AutoSize = False
        Me.tbCH7Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH7Volume.Location = New System.Drawing.Point(980, 364)
        Me.tbCH7Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH7Volume.Maximum = 100
        Me.tbCH7Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH7Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH7Volume.Name = "tbCH7Volume"
        Me.tbCH7Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH7Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH7Volume.TabIndex = 414
        Me.tbCH7Volume.Tag = "7"
        Me.tbCH7Volume.TickFrequency = 5
        Me.tbCH7Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH7Volume.Value = 100
        '
        'RadioButtonCH8
        '
        Me.RadioButtonCH8.AutoSize = True
        Me.RadioButtonCH8.Location = New System.Drawing.Point(1107, 428)
        Me.RadioButtonCH8.Name = "RadioButtonCH8"
        Me.RadioButtonCH8.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH8.TabIndex = 421
        Me.RadioButtonCH8.Tag = "8"
        Me.RadioButtonCH8.UseVisualStyleBackColor = True
        '
        'LabelCh8Volume
        '
        Me.LabelCh8Volume.AutoSize = True
        Me.LabelCh8Volume.Location = New System.Drawing.Point(1004, 425)
        Me.LabelCh8Volume.Name = "LabelCh8Volume"
        Me.LabelCh8Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh8Volume.TabIndex = 420
        Me.LabelCh8Volume.Text = "Volume: 100%"
        Me.LabelCh8Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample8Name
        '
        Me.TextBoxSample8Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample8Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample8Name.Location = New System.Drawing.Point(1001, 442)
        Me.TextBoxSample8Name.Name = "TextBoxSample8Name"
        Me.TextBoxSample8Name.ReadOnly = True
        Me.TextBoxSample8Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample8Name.TabIndex = 419
        Me.TextBoxSample8Name.Tag = "8"
        Me.TextBoxSample8Name.Text = "Channel 8"
        '
        'tbCH8Volume
        '
        Me.tbCH8Volume.AutoSize = False
        Me.tbCH8Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH8Volume.Location = New System.Drawing.Point(980, 421)
        Me.tbCH8Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH8Volume.Maximum = 100
        Me.tbCH8Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH8Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH8Volume.Name = "tbCH8Volume"
        Me.tbCH8Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH8Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH8Volume.TabIndex = 418
        Me.tbCH8Volume.Tag = "8"
        Me.tbCH8Volume.TickFrequency = 5
        Me.tbCH8Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH8Volume.Value = 100
        '
        'RadioButtonCH9
        '
        Me.RadioButtonCH9.AutoSize = True
        Me.RadioButtonCH9.Location = New System.Drawing.Point(1107, 485)
        Me.RadioButtonCH9.Name = "RadioButtonCH9"
        Me.RadioButtonCH9.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonCH9.TabIndex = 425
        Me.RadioButtonCH9.Tag = "9"
        Me.RadioButtonCH9.UseVisualStyleBackColor = True
        '
        'LabelCh9Volume
        '
        Me.LabelCh9Volume.AutoSize = True
        Me.LabelCh9Volume.Location = New System.Drawing.Point(1004, 482)
        Me.LabelCh9Volume.Name = "LabelCh9Volume"
        Me.LabelCh9Volume.Size = New System.Drawing.Size(77, 14)
        Me.LabelCh9Volume.TabIndex = 424
        Me.LabelCh9Volume.Text = "Volume: 100%"
        Me.LabelCh9Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSample9Name
        '
        Me.TextBoxSample9Name.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSample9Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSample9Name.Location = New System.Drawing.Point(1001, 499)
        Me.TextBoxSample9Name.Name = "TextBoxSample9Name"
        Me.TextBoxSample9Name.ReadOnly = True
        Me.TextBoxSample9Name.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxSample9Name.TabIndex = 423
        Me.TextBoxSample9Name.Tag = "9"
        Me.TextBoxSample9Name.Text = "Channel 9"
        '
        'tbCH9Volume
        '
        Me.tbCH9Volume.AutoSize = False
        Me.tbCH9Volume.BackColor = System.Drawing.Color.DarkGray
        Me.tbCH9Volume.Location = New System.Drawing.Point(980, 478)
        Me.tbCH9Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCH9Volume.Maximum = 100
        Me.tbCH9Volume.MaximumSize = New System.Drawing.Size(18, 50)
        Me.tbCH9Volume.MinimumSize = New System.Drawing.Size(18, 50)
        Me.tbCH9Volume.Name = "tbCH9Volume"
        Me.tbCH9Volume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbCH9Volume.Size = New System.Drawing.Size(18, 50)
        Me.tbCH9Volume.TabIndex = 422
        Me.tbCH9Volume.Tag = "9"
        Me.tbCH9Volume.TickFrequency = 5
        Me.tbCH9Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbCH9Volume.Value = 100
        '
        'DrumForm1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1132, 560)
        Me.Controls.Add(Me.RadioButtonCH9)
        Me.Controls.Add(Me.LabelCh9Volume)
        Me.Controls.Add(Me.TextBoxSample9Name)
        Me.Controls.Add(Me.tbCH9Volume)
        Me.Controls.Add(Me.RadioButtonCH8)
        Me.Controls.Add(Me.LabelCh8Volume)
        Me.Controls.Add(Me.TextBoxSample8Name)
        Me.Controls.Add(Me.tbCH8Volume)
        Me.Controls.Add(Me.RadioButtonCH7)
        Me.Controls.Add(Me.LabelCh7Volume)
        Me.Controls.Add(Me.TextBoxSample7Name)
        Me.Controls.Add(Me.tbCH7Volume)
        Me.Controls.Add(Me.RadioButtonCH6)
        Me.Controls.Add(Me.LabelCh6Volume)
        Me.Controls.Add(Me.TextBoxSample6Name)
        Me.Controls.Add(Me.tbCH6Volume)
        Me.Controls.Add(Me.RadioButtonCH5)
        Me.Controls.Add(Me.LabelCh5Volume)
        Me.Controls.Add(Me.TextBoxSample5Name)
        Me.Controls.Add(Me.tbCH5Volume)
        Me.Controls.Add(Me.ButtonTextMessages)
        Me.Controls.Add(Me.RadioButtonCH4)
        Me.Controls.Add(Me.LabelCh4Volume)
        Me.Controls.Add(Me.TextBoxSample4Name)
        Me.Controls.Add(Me.tbCH4Volume)
        Me.Controls.Add(Me.ProgressBarPlay)
        Me.Controls.Add(Me.RadioButtonCH3)
        Me.Controls.Add(Me.LabelCh3Volume)
        Me.Controls.Add(Me.tbCH3Volume)
        Me.Controls.Add(Me.TextBoxSample3Name)
        Me.Controls.Add(Me.RadioButtonCH2)
        Me.Controls.Add(Me.RadioButtonCH1)
        Me.Controls.Add(Me.TextBoxSample2Name)
        Me.Controls.Add(Me.LabelCh2Volume)
        Me.Controls.Add(Me.LabelCh1Volume)
        Me.Controls.Add(Me.tbCH1Volume)
        Me.Controls.Add(Me.tbCH2Volume)
        Me.Controls.Add(Me.TextBoxSample1Name)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DrumForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.tbCH1Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH2Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH3Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH4Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH5Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH6Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH7Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH8Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCH9Volume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
