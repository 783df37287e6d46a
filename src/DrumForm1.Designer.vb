Partial Class DrumForm1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelCh1Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample1Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH1Volume As System.Windows.Forms.TrackBar
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbCH2Volume As System.Windows.Forms.TrackBar
    Friend WithEvents LabelCh2Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample2Name As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonCH1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCH2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCH3 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh3Volume As System.Windows.Forms.Label
    Friend WithEvents tbCH3Volume As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxSample3Name As System.Windows.Forms.TextBox
    Friend WithEvents BackGroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBarPlay As System.Windows.Forms.ProgressBar
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tbCH4Volume As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxSample4Name As System.Windows.Forms.TextBox
    Friend WithEvents LabelCh4Volume As System.Windows.Forms.Label
    Friend WithEvents RadioButtonCH4 As System.Windows.Forms.RadioButton
    Friend WithEvents BackGroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonTextMessages As System.Windows.Forms.Button
    Friend WithEvents RadioButtonCH5 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh5Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample5Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH5Volume As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButtonCH6 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh6Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample6Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH6Volume As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButtonCH7 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh7Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample7Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH7Volume As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButtonCH8 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh8Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample8Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH8Volume As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButtonCH9 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCh9Volume As System.Windows.Forms.Label
    Friend WithEvents TextBoxSample9Name As System.Windows.Forms.TextBox
    Friend WithEvents tbCH9Volume As System.Windows.Forms.TrackBar
End Class
