<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrumForm3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrumForm3))
        Me.ListBoxSequence0 = New System.Windows.Forms.ListBox
        Me.ButtonCopy = New System.Windows.Forms.Button
        Me.ButtonPaste = New System.Windows.Forms.Button
        Me.ButtonRemove = New System.Windows.Forms.Button
        Me.ButtonUp = New System.Windows.Forms.Button
        Me.ButtonDown = New System.Windows.Forms.Button
        Me.TextBoxSequenceEditor1 = New System.Windows.Forms.TextBox
        Me.LabelCopied = New System.Windows.Forms.Label
        Me.ListBoxSequence2 = New System.Windows.Forms.ListBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripListBox = New System.Windows.Forms.ToolStripLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListBoxSequence1 = New System.Windows.Forms.ListBox
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxSequence0
        '
        Me.ListBoxSequence0.BackColor = System.Drawing.Color.Gainsboro
        Me.ListBoxSequence0.FormattingEnabled = True
        Me.ListBoxSequence0.ItemHeight = 14
        Me.ListBoxSequence0.Location = New System.Drawing.Point(12, 53)
        Me.ListBoxSequence0.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxSequence0.Name = "ListBoxSequence0"
        Me.ListBoxSequence0.Size = New System.Drawing.Size(150, 242)
        Me.ListBoxSequence0.TabIndex = 406
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Location = New System.Drawing.Point(167, 53)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(92, 20)
        Me.ButtonCopy.TabIndex = 407
        Me.ButtonCopy.Text = "Copy"
        Me.ButtonCopy.UseVisualStyleBackColor = True
        '
        'ButtonPaste
        '
        Me.ButtonPaste.Location = New System.Drawing.Point(167, 79)
        Me.ButtonPaste.Name = "ButtonPaste"
        Me.ButtonPaste.Size = New System.Drawing.Size(92, 20)
        Me.ButtonPaste.TabIndex = 408
        Me.ButtonPaste.Text = "Paste After"
        Me.ButtonPaste.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(167, 157)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(92, 20)
        Me.ButtonRemove.TabIndex = 409
        Me.ButtonRemove.Text = "Remove"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        Me.ButtonUp.Location = New System.Drawing.Point(167, 105)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(92, 20)
        Me.ButtonUp.TabIndex = 410
        Me.ButtonUp.Text = "Move Up"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonDown
        '
        Me.ButtonDown.Location = New System.Drawing.Point(167, 131)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(92, 20)
        Me.ButtonDown.TabIndex = 411
        Me.ButtonDown.Text = "Move Down"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'TextBoxSequenceEditor1
        '
        Me.TextBoxSequenceEditor1.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBoxSequenceEditor1.Location = New System.Drawing.Point(12, 28)
        Me.TextBoxSequenceEditor1.Name = "TextBoxSequenceEditor1"
        Me.TextBoxSequenceEditor1.ReadOnly = True
        Me.TextBoxSequenceEditor1.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxSequenceEditor1.TabIndex = 412
        '
        'LabelCopied
        '
        Me.LabelCopied.AutoSize = True
        Me.LabelCopied.Location = New System.Drawing.Point(168, 34)
        Me.LabelCopied.Name = "LabelCopied"
        Me.LabelCopied.Size = New System.Drawing.Size(71, 14)
        Me.LabelCopied.TabIndex = 413
        Me.LabelCopied.Text = "< Copied Item"
        '
        'ListBoxSequence2
        '
        Me.ListBoxSequence2.BackColor = System.Drawing.Color.Gainsboro
        Me.ListBoxSequence2.FormattingEnabled = True
        Me.ListBoxSequence2.ItemHeight = 14
        Me.ListBoxSequence2.Location = New System.Drawing.Point(418, 53)
        Me.ListBoxSequence2.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxSequence2.Name = "ListBoxSequence2"
        Me.ListBoxSequence2.Size = New System.Drawing.Size(682, 242)
        Me.ListBoxSequence2.TabIndex = 414
        Me.ListBoxSequence2.TabStop = False
        Me.ListBoxSequence2.UseTabStops = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripListBox})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1105, 25)
        Me.ToolStrip1.TabIndex = 418
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripListBox
        '
        Me.ToolStripListBox.Name = "ToolStripListBox"
        Me.ToolStripListBox.Size = New System.Drawing.Size(0, 22)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(274, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 14)
        Me.Label1.TabIndex = 419
        Me.Label1.Text = "File Names in Sequence"
        '
        'ListBoxSequence1
        '
        Me.ListBoxSequence1.BackColor = System.Drawing.Color.Gainsboro
        Me.ListBoxSequence1.FormattingEnabled = True
        Me.ListBoxSequence1.ItemHeight = 14
        Me.ListBoxSequence1.Location = New System.Drawing.Point(264, 53)
        Me.ListBoxSequence1.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxSequence1.Name = "ListBoxSequence1"
        Me.ListBoxSequence1.Size = New System.Drawing.Size(150, 242)
        Me.ListBoxSequence1.TabIndex = 420
        Me.ListBoxSequence1.TabStop = False
        Me.ListBoxSequence1.UseTabStops = False
        '
        'ButtonClear
        '
        Me.ButtonClear.ForeColor = System.Drawing.Color.Brown
        Me.ButtonClear.Location = New System.Drawing.Point(167, 275)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(92, 20)
        Me.ButtonClear.TabIndex = 421
        Me.ButtonClear.Text = "Clear Sequence"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(425, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 14)
        Me.Label2.TabIndex = 422
        Me.Label2.Text = "Full path and File Names in Sequence"
        '
        'DrumForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(1105, 307)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ListBoxSequence1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ListBoxSequence2)
        Me.Controls.Add(Me.LabelCopied)
        Me.Controls.Add(Me.TextBoxSequenceEditor1)
        Me.Controls.Add(Me.ButtonDown)
        Me.Controls.Add(Me.ButtonUp)
        Me.Controls.Add(Me.ButtonRemove)
        Me.Controls.Add(Me.ButtonPaste)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.ListBoxSequence0)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DrumForm3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxSequence0 As System.Windows.Forms.ListBox
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents ButtonPaste As System.Windows.Forms.Button
    Friend WithEvents ButtonRemove As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents TextBoxSequenceEditor1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelCopied As System.Windows.Forms.Label
    Friend WithEvents ListBoxSequence2 As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripListBox As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBoxSequence1 As System.Windows.Forms.ListBox
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
